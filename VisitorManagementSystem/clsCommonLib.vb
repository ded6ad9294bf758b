Imports System.configuration.ConfigurationSettings
Imports System.Data
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Drawing
Imports RENRITRO.Win.DataConnection
''' <summary>
''' Shared helpers for input checks, running sequence numbers, parameter lookups, fonts and date
''' formatting; database work goes through objCon and uses the globals g_OrgCode, g_LocationId and
''' g_DbType.
''' </summary>
Public Class clsCommonLib

    Private objRdr As System.Data.Common.DbDataReader
    Private objDS As DataSet
    ''' <summary>
    ''' Only GetDatabaseDate and GetFont write this field; the other methods declare a local strSQL
    ''' that hides it.
    ''' </summary>
    Private strSQL As String = ""
    Private strClassFile As String = "CommonLib.cs"


    ''' <summary>
    ''' Check email format
    ''' </summary>
    ''' <param name="strInputEmail">Email</param>
    ''' <returns>True / False</returns>
    ''' <remarks></remarks>
    Public Function IsEmail(ByVal strInputEmail As String) As Boolean
        Dim regGetEmailPattern As Regex
        Dim strGetEmailPattern As String = _
          "^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\." + _
          "[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\" + _
          ".)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"
        regGetEmailPattern = New Regex(strGetEmailPattern)
        ' Regex.IsMatch throws ArgumentNullException when the input is Nothing, so callers must
        ' pass a string.
        If regGetEmailPattern.IsMatch(strInputEmail) Then
            Return True
        End If
        Return False
    End Function

    Public Function IsNumber(ByVal strNumber As String) As Boolean

        Dim blnResult As Boolean
        Dim dblTemp As Double
        ' Parsing follows the current culture's number rules, so an empty or blank string is
        ' false, while group separators such as "1,000" are accepted under an English culture.
        blnResult = Double.TryParse(strNumber, dblTemp)
        Return blnResult

    End Function

    Public Function IsValidDate(ByVal strDate As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The length limit is exclusive and applies after trimming. With iLength 10, a 9-character
    ''' value passes and a 10-character value fails; a required field must also be non-blank.
    ''' </summary>
    Public Function ValidateField(ByVal strField As String, ByVal iLength As Integer, ByVal blnIsRequired As Boolean) As Boolean
        Dim blnResult As Boolean = False
        ' Trim is called on the argument, so passing Nothing throws NullReferenceException instead
        ' of returning False.
        strField = strField.Trim
        If blnIsRequired = True Then
            If strField.Length < iLength And strField.Length > 0 Then
                blnResult = True
            End If
        Else
            If strField.Length < iLength Then
                blnResult = True
            End If
        End If
        Return blnResult
    End Function

    ''' <summary>
    ''' This overload has no length limit. It only rejects a required field that is blank after
    ''' trimming; an optional field always passes.
    ''' </summary>
    Public Function ValidateField(ByVal strField As String, ByVal blnIsRequired As Boolean) As Boolean
        Dim blnResult As Boolean = False
        strField = strField.Trim
        If blnIsRequired = True Then
            If strField.Length > 0 Then
                blnResult = True
            End If
        Else
            blnResult = True
        End If
        Return blnResult
    End Function

    ''' <summary>
    ''' Display Error Message
    ''' </summary>
    ''' <param name="strErrorMessage">Error Message</param>
    ''' <remarks></remarks>
    Public Sub ShowErrorMessage(ByVal strErrorMessage As String)
        ' The message box is modal, so the calling code waits until the user closes it.
        MsgBox(strErrorMessage, MsgBoxStyle.Exclamation, "Error Message")
    End Sub


    ''' <summary>
    ''' Log File Creation for each page
    ''' </summary>
    ''' <param name="strPageName">Page Name</param>
    ''' <param name="strFunctionName">Function Name</param>
    ''' <param name="strErrorMsg">Error Message</param>
    ''' <param name="strSourceIP">Source IP</param>
    ''' <remarks></remarks>
    Public Sub LogFileError(ByVal strPageName As String, ByVal strFunctionName As String, ByVal strErrorMsg As String, ByVal strSourceIP As String)
        ' The relative name is resolved against the process's current directory, not the
        ' executable's folder.
        Dim fileName As String = "ErrorReport.txt"

        Dim objSW As StreamWriter
        'Appends the Error/Event to the file as it is raised 
        Try
            ' Entries are appended only when the file already exists; nothing is written when it
            ' is absent.
            If (File.Exists(fileName)) Then
                objSW = File.AppendText(fileName)
                ' Each entry is a single line with page, function, message and source IP,
                ' separated by two spaces and ending with the local time.
                objSW.Write(strPageName & "  ")
                objSW.Write(strFunctionName & "  ")
                objSW.Write(strErrorMsg & "  ")
                objSW.Write(strSourceIP & "  ")
                objSW.WriteLine(DateTime.Now.ToString())
                objSW.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' To fetch running sequence Id
    ''' </summary>
    ''' <param name="sPKCode">SIMCode_PK in SeqRunMast</param>
    ''' <returns>Running Sequence Id </returns>
    ''' <remarks></remarks>
    Public Function GetID(ByVal sPKCode As String) As String

        Dim lngLastPre As Integer
        Dim lngLastSuf As Integer
        Dim dsTemp As New DataSet
        Dim sCurVal As String = ""
        Dim sPre As String
        Dim sSuf As String
        Dim sRef As String
        Dim strSQL As String

        lngLastPre = 0
        lngLastSuf = 0
        sPre = ""
        sSuf = ""
        sRef = ""

        Try
            ' Check whether the given sequence control code is in table Seqidmast
            strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" & Replace(sPKCode, "'", "''") & "'"
            ' The counter row is looked up by code alone, with no year or organisation filter.
            dsTemp = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
            If dsTemp.Tables(0).Rows.Count > 0 Then
                'Increment Seq no and Update Sequence id table
                sCurVal = (Integer.Parse(dsTemp.Tables("SeqID").Rows(0)("SIMCurrentVal").ToString) + 1).ToString
                ' lngLastPre holds the digit count of the new number and lngLastSuf holds the
                ' prefix length; they are used to keep prefix plus number at the prefix's length.
                lngLastPre = sCurVal.Length
                sPre = dsTemp.Tables("SeqID").Rows(0)("SIMPrefix").ToString
                lngLastSuf = sPre.Length
                If lngLastSuf > lngLastPre Then
                    ' The prefix is cut so the number fills its tail. For prefix "VIS0000" (7
                    ' characters) and value "12" (2 digits), this keeps "VIS00" and the result is
                    ' "VIS0012". When the number is at least as long as the prefix, the prefix is
                    ' kept whole.
                    sPre = sPre.Substring(0, lngLastSuf - lngLastPre)
                End If
                sSuf = dsTemp.Tables("SeqID").Rows(0)("SIMSuffix").ToString
                sRef = sPre & sCurVal & sSuf
                ' The update matches OrgCode '0001' only, and so does the insert in the else
                ' branch.
                strSQL = "Update sequenceidmastersim SET SIMCurrentVal = '" & sCurVal & "' WHERE OrgCode = '0001' AND SIMCode_PK = '" & Replace(sPKCode, "'", "''") & "'"
            Else
                ' A code with no row starts at 1 and returns a bare "1", with no prefix or suffix
                ' applied.
                sCurVal = "1"
                sRef = sCurVal
                strSQL = "Insert Into sequenceidmastersim " & _
                        "(OrgCode,SIMCode_PK,SIMLongDesc,SIMCurrentVal) Values ('0001','" & _
                        Replace(sPKCode, "'", "''") & "','" & Replace(sPKCode, "'", "''") & "','" & sCurVal & "')"
            End If
            objCon.ExecuteNonQuery(CommandType.Text, strSQL)

            If Not dsTemp Is Nothing Then
                dsTemp.Dispose()
            End If
        Catch ex As Exception
            If Not dsTemp Is Nothing Then
                dsTemp.Dispose()
            End If

            ' Any failure, including a failed write, returns "-1" instead of throwing, so callers
            ' must check for that value.
            sRef = "-1"
        Finally
            If Not dsTemp Is Nothing Then
                dsTemp.Dispose()
            End If

        End Try
        Return sRef
    End Function

    ''' <summary>
    ''' To fetch running sequence Id for every year
    ''' </summary>
    ''' <param name="sPKCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateID(ByVal sPKCode As String) As String

        Dim dsTemp As New DataSet
        Dim sCurVal As String
        Dim sPre As String
        Dim strSQL As String

        Try
            ' This row is keyed by code and the current calendar year, so each code counts from 1
            ' again in a new year.
            strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" & ReQ(sPKCode) & "' AND SIMYear_PK = '" & Year(Now) & "'"
            dsTemp = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
            ' A code with no row for this year gets one counting from 0, so its first ID is 1.
            If dsTemp.Tables("SeqID").Rows.Count = 0 Then
                Dim arrPara(,) As Object = {{"pOrgCode", g_OrgCode}, {"pCode", sPKCode}, {"pYear", Year(Now).ToString}}
                ' The new row is stored with current value '0' under g_OrgCode, and the select is
                ' run again so the code below reads that row.
                objCon.ExecuteScalar(True, CommandType.Text, "Insert Into sequenceidmastersim (OrgCode,SIMCode_PK,SIMLongDesc,SIMCurrentVal,SIMYear_PK) Values (:pOrgCode,:pCode,:pCode,'0',:pYear)", arrPara)
                dsTemp = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
            End If
            'Increment Seq no and Update Sequence id table
            sCurVal = (CInt(dsTemp.Tables("SeqID").Rows(0)("SIMCurrentVal")) + 1).ToString
            If sCurVal = Nothing Then
                sCurVal = "1"
            End If
            ' The incremented value is written back before formatting, so the returned ID is
            ' already taken; RollbackID reverses one such step.
            strSQL = "Update sequenceidmastersim SET  SIMCurrentVal='" & sCurVal & "' WHERE OrgCode = '" & g_OrgCode & "' AND  SIMYear_PK = '" & Year(Now).ToString & "' AND SIMCode_PK = '" & Replace(sPKCode, "'", "''") & "'"
            objCon.ExecuteScalar(CommandType.Text, strSQL)
            ' Left-pads to seven digits, so a stored 41 becomes "0000042"; longer numbers are not
            ' truncated.
            sCurVal = Pad(7, "0", sCurVal)
            sPre = dsTemp.Tables("SeqID").Rows(0)("SIMPrefix").ToString
            ' In VB, a string compared with Nothing is compared with "", so an empty prefix or
            ' suffix is skipped. With prefix "V", suffix "/A" and stored 41, the result is
            ' "V0000042/A".
            If sPre <> Nothing Then
                sCurVal = Trim(dsTemp.Tables("SeqID").Rows(0)("SIMPrefix")) & sCurVal
            End If
            sPre = dsTemp.Tables("SeqID").Rows(0)("SIMSuffix").ToString
            If sPre <> Nothing Then
                sCurVal = sCurVal & Trim(dsTemp.Tables("SeqID").Rows(0)("SIMSuffix"))
            End If
            Return sCurVal
        Catch ex As Exception
            Throw ex
        Finally
            dsTemp.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' To rollback the Last incremented sequence Id
    ''' </summary>
    ''' <param name="sPKCode">SIMCode_PK in sequenceidmastersim</param>
    ''' <remarks></remarks>
    Public Sub RollbackID(ByVal sPKCode As String)
        Dim dsTemp As New DataSet
        Dim sCurVal As String
        Dim strSQL As String
        Try
            ' This uses the same code-and-current-year row as UpdateID, so a rollback only affects
            ' the counter for the year in which it runs.
            strSQL = "Select * FROM sequenceidmastersim WHERE SIMCode_PK='" & ReQ(sPKCode) & "' AND SIMYear_PK = '" & Year(Now) & "'"
            dsTemp = objCon.DataAdapter(CommandType.Text, strSQL, "SeqID")
            ' A code with no row for this year has issued nothing to roll back.
            If dsTemp.Tables("SeqID").Rows.Count = 0 Then Exit Sub
            ' Subtracts exactly one, which undoes a single UpdateID call; two calls undo two.
            sCurVal = (CInt(dsTemp.Tables("SeqID").Rows(0)("SIMCurrentVal")) - 1).ToString
            If sCurVal = Nothing Then
                sCurVal = "1"
            End If
            strSQL = "Update sequenceidmastersim set SIMCurrentVal='" & sCurVal & "' WHERE OrgCode = '" & g_OrgCode & "' AND  SIMYear_PK = '" & Year(Now).ToString & "' AND SIMCode_PK = '" & Replace(sPKCode, "'", "''") & "'"
            objCon.ExecuteScalar(CommandType.Text, strSQL)
        Catch ex As Exception
            Throw ex
        Finally
            dsTemp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Pad the incremented sequence No with predefined character 
    ''' to the desired legth.
    ''' </summary>
    ''' <param name="width">Width to pad. </param>
    ''' <param name="ch">Char to be padded.</param>
    ''' <param name="str">The string to be padded</param>
    ''' <remarks></remarks>
    Public Function Pad(ByVal width As Integer, ByVal ch As String, ByVal str As String) As String
        Dim strLen As Integer = str.Length
        ' PadLeft only adds characters, so Pad(3, "0", "12345") returns "12345" unchanged.
        str = str.PadLeft(width, ch)
        Return str
    End Function

    ''' <summary>
    ''' checks whether text is numeric
    ''' </summary>
    ''' <param name="pKeyAscii">Text that need to check</param>
    ''' <param name="pText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Numeric_Chk(ByVal pKeyAscii As Integer, Optional ByVal pText As String = "") As Integer
        Dim retVal As Integer
        ' Asc(0) and Asc(9) take the characters "0" and "9", so key codes 48–57 pass, and
        ' backspace (8) passes too.
        If (pKeyAscii >= Asc(0) And pKeyAscii <= Asc(9)) Or pKeyAscii = 8 Then
            retVal = pKeyAscii
        ElseIf pKeyAscii = 46 Then
            If InStr(1, pText, ".") > 0 Then
                retVal = 0
            Else
                retVal = pKeyAscii
            End If
        Else
            retVal = 0
        End If
        Return retVal

    End Function

    ''' <summary>
    ''' Returns DateTime as string
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDatabaseDate() As String
        Dim objRdr As System.Data.Common.DbDataReader
        Dim strDBDate As String
        objRdr = Nothing
        strDBDate = ""
        Try
            ' The SQL text depends on g_DbType; the result is the database clock converted with
            ' ToString, so its format follows the current culture.
            Select Case g_DbType
                Case DBTypeEnum.Access
                    strSQL = "SELECT now as strdate "
                Case DBTypeEnum.MySQL
                    strSQL = "SELECT sysdate() as strdate FROM dual"
            End Select
            objRdr = objCon.ExecuteReader(CommandType.Text, strSQL)
            If objRdr.HasRows Then
                objRdr.Read()
                strDBDate = objRdr.Item("strdate").ToString()
                objRdr.Close()
            End If

        Catch ex As Exception
            If objRdr IsNot Nothing AndAlso objRdr.HasRows Then
                objRdr.Close()
            End If
        End Try
        Return strDBDate
    End Function

    ''' <summary>
    ''' Returns Parameter
    ''' </summary>
    ''' <param name="pDesc">Parameter Short Name</param>
    ''' <returns>Parameter Value</returns>
    ''' <remarks></remarks>
    Public Function GetParameter(ByVal pDesc As String) As String
        Dim objDS As New DataSet
        Dim strSQL As String
        Dim strParaValue As String = ""
        Try
            ' The lookup is limited to the current organisation and location and to rows not
            ' marked deleted. The first matching row is used, and "" is returned when none
            ' matches.
            strSQL = "SELECT ParaValue FROM PARAMETERMASTERPAM" & _
                   " WHERE ParaDescription_PK='" & Replace(pDesc, "'", "''") & _
                   "' AND OrgCode='" & ReQ(g_OrgCode) & _
                   "' AND Deleted='N' and LOCATIONID='" & g_LocationId & "'"
            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "PARAM")
            If objDS.Tables("PARAM").Rows.Count > 0 Then
                ' A DBNull ParaValue makes CType throw InvalidCastException, which is then
                ' rethrown to the caller.
                strParaValue = CType(objDS.Tables("PARAM").Rows(0)("ParaValue"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            objDS.Dispose()
        End Try
        Return strParaValue
    End Function

    Public Function GetAgeLicenseType(ByVal pDesc As String) As String
        Dim objDS As New DataSet
        Dim strSQL As String
        Dim strParaValue As String = ""
        Try
            ' Same pattern as GetParameter but against the license type table, with no location
            ' filter; it returns "" when the type is not found.
            strSQL = "SELECT LicenseAgeLimit FROM tblLicenseTypeMaster WHERE LicenseTypeId_PK='" & Replace(pDesc, "'", "''") & "' AND OrgCode='" & ReQ(g_OrgCode) & "' AND Deleted='N'"
            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "PARAM")
            If objDS.Tables("PARAM").Rows.Count > 0 Then
                strParaValue = CType(objDS.Tables("PARAM").Rows(0)("LicenseAgeLimit"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            objDS.Dispose()
        End Try
        Return strParaValue

    End Function

    ''' <summary>
    ''' Returns Font as per Parameter
    ''' </summary>
    ''' <param name="strfont">Parameter Short Name</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFont(ByVal strfont As String) As Font
        Dim dsFontPara As DataSet
        Dim strFontName As String
        Dim strFontSize As Integer
        Dim fntFont As Font = Nothing
        dsFontPara = Nothing

        Try
            ' The row is matched by name only. ParaValue supplies the font family and the FontSize
            ' column supplies the point size.
            strSQL = "Select * FROM parametermasterPAM WHERE ParaDescription_PK = '" & Replace(strfont, "'", "''") & "'"
            dsFontPara = objCon.DataAdapter(CommandType.Text, strSQL, "RegFont")
            strFontName = dsFontPara.Tables("RegFont").Rows(0)("ParaValue")
            strFontSize = dsFontPara.Tables("RegFont").Rows(0)("FontSize")
            fntFont = New Font(strFontName, strFontSize, FontStyle.Regular)
            dsFontPara.Dispose()
        Catch ex As Exception
            ' Any failure, such as a missing row, returns Nothing, so callers must handle a null
            ' font.
            If dsFontPara IsNot Nothing Then dsFontPara.Dispose()
        End Try
        Return fntFont

    End Function

    ''' <summary>
    ''' Get Database Type
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getDatabaseType()
        Select Case "Oracle"
            Case "MySQL"
                g_DbType = DBTypeEnum.MySQL
            Case "Oracle"
                g_DbType = DBTypeEnum.Access
            Case Else
                g_DbType = DBTypeEnum.Access
        End Select
    End Sub

    ''' <summary>
    ''' Modifies the String like appending 2 single quote instead of single quote
    ''' </summary>
    ''' <param name="pValue">String that need to trim</param>
    ''' <returns>Trimmed String</returns>
    ''' <remarks></remarks>
    Public Function TrimReplace(ByVal pValue As String) As String
        ' Trims, then doubles each single quote for use inside an SQL literal, so " O'Neil "
        ' becomes "O''Neil".
        pValue = pValue.Trim()
        Return pValue.Replace("'", "''").ToString
    End Function

    Public Function ToDBDate(ByVal strDate As String) As String
        Dim strDataBaseFormat As String
        Dim strDataKeyinFormat As String
        ToDBDate = ""

        ' Converts day-first input to year-first output: day 07, month 04 becomes yyyy/04/07.
        strDataBaseFormat = "yyyy/MM/dd"
        strDataKeyinFormat = "dd/MM/yyyy"
        Try
            ' An empty string returns "" without parsing.
            If strDate <> "" Then
                ToDBDate = Date.ParseExact(strDate, strDataKeyinFormat, System.Globalization.DateTimeFormatInfo.InvariantInfo).ToString(strDataBaseFormat)
            End If
        Catch exp As Exception
            ' If the exact format fails, the current culture's parser is tried; an exception from
            ' it is not caught and reaches the caller.
            ToDBDate = (Convert.ToDateTime(strDate).ToString(strDataBaseFormat))
        End Try
    End Function
End Class
