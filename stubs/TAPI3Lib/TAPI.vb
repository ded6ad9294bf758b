' Stand-in for TAPI3Lib, the Windows telephony (TAPI 3) COM interop, which this machine can't have.
' It plays the modem: the addresses come from the TAPI3LIB_MODEMS setting (names separated by ";",
' default one "Stand-in Modem"), and every call step is appended to the file that TAPI3LIB_LOG
' names (default tapi3lib-calls.log in the temp folder), one line each: address|number|step.
Imports System.IO

Public Enum DISCONNECT_CODE
    DC_NORMAL = 0
End Enum

Public Interface ITMediaSupport
End Interface

Public Interface ITBasicCallControl
    Sub Connect(ByVal fSync As Boolean)
    Sub Disconnect(ByVal code As DISCONNECT_CODE)
End Interface

Public Interface ITAddress
    ReadOnly Property AddressName() As String
    Function CreateCall(ByVal pDestAddress As String, ByVal lAddressType As Integer, ByVal lMediaTypes As Integer) As ITBasicCallControl
End Interface

Public Interface ITCollection
    ReadOnly Property Count() As Integer
    ReadOnly Property Item(ByVal index As Integer) As Object
End Interface

Public Class TapiConstants
End Class

Public Class TAPI
    Private objAddresses As AddressCollection

    Public Shared ReadOnly Property LogFile() As String
        Get
            Dim strFile As String = Environment.GetEnvironmentVariable("TAPI3LIB_LOG")
            If String.IsNullOrEmpty(strFile) Then strFile = Path.Combine(Path.GetTempPath(), "tapi3lib-calls.log")
            Return strFile
        End Get
    End Property

    Friend Shared Sub Record(ByVal strAddress As String, ByVal strNumber As String, ByVal strStep As String)
        File.AppendAllText(LogFile, strAddress & "|" & strNumber & "|" & strStep & Environment.NewLine)
    End Sub

    Public Sub Initialize()
        Dim strModems As String = Environment.GetEnvironmentVariable("TAPI3LIB_MODEMS")
        ' The addresses come from this setting rather than from the machine's telephony devices,
        ' as they would in TAPI.
        If String.IsNullOrEmpty(strModems) Then strModems = "Stand-in Modem"
        objAddresses = New AddressCollection(strModems.Split(";"c))
    End Sub

    Public ReadOnly Property Addresses() As ITCollection
        Get
            If objAddresses Is Nothing Then Throw New InvalidOperationException("TAPI is not initialized")
            Return objAddresses
        End Get
    End Property

    Public Sub Shutdown()
        Record("", "", "shutdown")
        objAddresses = Nothing
    End Sub
End Class

Friend Class AddressCollection
    Implements ITCollection
    Private lstAddresses As New List(Of Address)

    Public Sub New(ByVal names() As String)
        For Each strName As String In names
            lstAddresses.Add(New Address(strName))
        Next
    End Sub

    Public ReadOnly Property Count() As Integer Implements ITCollection.Count
        Get
            Return lstAddresses.Count
        End Get
    End Property

    ' TAPI collections are 1-based.
    Public ReadOnly Property Item(ByVal index As Integer) As Object Implements ITCollection.Item
        Get
            Return lstAddresses(index - 1)
        End Get
    End Property
End Class

Friend Class Address
    Implements ITAddress, ITMediaSupport
    Private strName As String

    Public Sub New(ByVal name As String)
        strName = name
    End Sub

    Public ReadOnly Property AddressName() As String Implements ITAddress.AddressName
        Get
            Return strName
        End Get
    End Property

    ''' <summary>
    ''' The address type and media types are ignored here, whereas TAPI checks them against what the
    ''' address supports.
    ''' </summary>
    Public Function CreateCall(ByVal pDestAddress As String, ByVal lAddressType As Integer, ByVal lMediaTypes As Integer) As ITBasicCallControl Implements ITAddress.CreateCall
        Return New BasicCall(strName, pDestAddress)
    End Function
End Class

Friend Class BasicCall
    Implements ITBasicCallControl
    Private strAddress As String
    Private strNumber As String

    Public Sub New(ByVal address As String, ByVal number As String)
        strAddress = address
        strNumber = number
    End Sub

    ''' <summary>
    ''' Connect only appends a log line here, whereas real TAPI places the call through the modem,
    ''' synchronously when fSync is true.
    ''' </summary>
    Public Sub Connect(ByVal fSync As Boolean) Implements ITBasicCallControl.Connect
        TAPI.Record(strAddress, strNumber, "connect")
    End Sub

    Public Sub Disconnect(ByVal code As DISCONNECT_CODE) Implements ITBasicCallControl.Disconnect
        TAPI.Record(strAddress, strNumber, "disconnect")
    End Sub
End Class
