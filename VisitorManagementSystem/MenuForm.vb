Imports System.Windows.Forms
Imports System.Data
Imports VisitorManagementSystem.clsCommonLib
Imports RENRITRO.Win.DataConnection

Public Class MenuForm

    Dim m_dsObj As DataSet
    Dim objCommon As New clsCommonLib
    Dim strSQL As String
    Public slPrimaryKey As New SortedList
    Private m_ChildFormNumber As Integer = 0
    Dim sqlQuery As String = ""
    Dim ds As New DataSet
    Dim tempDataSet As New DataSet
    Dim userTable As New DataTable
    Dim currentIndex As Integer
    Dim isLastPage As Boolean
    'main form load

    Private Sub MenuForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shared connection is opened before the login dialog is shown, and MenuForm_Disposed
        ' closes it when this form goes away.
        objCon = New DBProvider()
        objCon.EstablishFactoryConnection()
        LoginForm.ShowDialog()
        ' On success the user id and the label are set to the fixed name Admin, not to whoever
        ' logged in; Logout instead takes the name from My.User.
        If Login Then

            g_UserId = "Admin"
            Me.lblUserName.Text = "Admin"
            g_AppName = p_strFormName
            objCommon.getDatabaseType()
            Me.Text = g_AppName

        Else
            ' Leaving the login without logging in, by its close box too, ends the program as its
            ' Cancel does.
            End
        End If

    End Sub

    Private Sub MenuForm_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Not objCon.Equals(Nothing) Then
            objCon.CloseFactoryConnection()
        End If
    End Sub

    ''' <summary>
    ''' Reads back what CreateMenu stored on the clicked item: the form name from Tag and the
    ''' function id from ShortcutKeyDisplayString, which goes into g_FuncId. The sender must be a
    ''' ToolStripMenuItem or the CType throws.
    ''' </summary>
    Public Sub MenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ErrorFound As Boolean = False
        currTollMenuItem = CType(sender, ToolStripMenuItem)
        currTollMenuItem.AutoToolTip = False
        Dim sFormName As String = currTollMenuItem.Tag
        g_FuncId = currTollMenuItem.ShortcutKeyDisplayString

        Me.Hide()
        Dim sForm As String = sFormName.ToUpper.Trim
        If Not ErrorFound Then
            Me.Show()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole menu from the joined menu and function tables, ordered by parent id and
    ''' then display order. A child row is attached only if its parent item was already added by an
    ''' earlier row.
    ''' </summary>
    Private Sub CreateMenu()

        mnuMain.Items.Clear()

        Dim strOrgCode As String = g_OrgCode
        Dim strLoginId As String = g_UserId.ToUpper

        Dim drFormName As System.Data.Common.DbDataReader = Nothing

        strSQL = "SELECT  MEMMENUISN_PK,     " & _
                "MEMPARENTISN,   " & _
                "MEMDISPLAYORDERNO,  " & _
                "FUMFUNCTTYPE,   " & _
                "FUMMENUPATH,  " & _
                "FUMFORMNAME,   " & _
                "FUMFUNCTCLIENTNAME,   " & _
                "FUMMENUIMGTYPE,   " & _
                "FUMAUDITTRAIL,  " & _
                "FUMPARAMETER,    " & _
                "FUMFUNCTIONID_PK  " & _
                "FROM FUNCTIONMSTFUM,MENUMSTMEM " & _
                "WHERE MENUMSTMEM.MEMFUNCTIONID = FUNCTIONMSTFUM.FUMFUNCTIONID_PK " & _
                "ORDER BY MEMPARENTISN,   " & _
                "MEMDISPLAYORDERNO"

        Try

            drFormName = objCon.ExecuteReader(CommandType.Text, strSQL)


            If drFormName.HasRows Then
                While drFormName.Read
                    Dim objMenu As New ToolStripMenuItem
                    ' A parent id of "1" marks a top-level item on mnuMain; for example, a row
                    ' with parent "12" goes under the item whose Name is "12".
                    If drFormName.Item("MEMParentIsn").ToString.Equals("1") Then


                        ' Only type "P" items get MenuClick as their click handler; other items
                        ' only hold sub-items.
                        If drFormName.Item("FUMFunctType").ToString.Equals("P") Then
                            objMenu = New ToolStripMenuItem(drFormName.Item("FUMFunctClientName").ToString, Nothing, AddressOf MenuClick)
                        Else

                            objMenu = New ToolStripMenuItem(drFormName.Item("FUMFunctClientName").ToString)
                        End If

                        ' The menu key becomes the Name so that FindParentMenu can match later
                        ' rows by their parent id.
                        objMenu.Name = drFormName.Item("MEMMenuIsn_PK").ToString
                        objMenu.Tag = drFormName.Item("FUMFormName").ToString
                        ' ShortcutKeyDisplayString carries the function id for MenuClick, and
                        ' ShowShortcutKeys is off so the id is not shown on the item.
                        objMenu.ShortcutKeyDisplayString = drFormName.Item("FUMFUNCTIONID_PK").ToString
                        objMenu.ShowShortcutKeys = False
                        objMenu.AutoToolTip = False

                        mnuMain.Items.Add(objMenu)
                    Else
                        If drFormName.Item("FUMFunctType").ToString.Equals("P") Then
                            objMenu = New ToolStripMenuItem(drFormName.Item("FUMFunctClientName").ToString, Nothing, AddressOf MenuClick)
                        Else

                            objMenu = New ToolStripMenuItem(drFormName.Item("FUMFunctClientName").ToString)
                        End If

                        objMenu.Name = drFormName.Item("MEMMenuIsn_PK").ToString
                        objMenu.Tag = drFormName.Item("FUMFormName").ToString
                        objMenu.ShortcutKeyDisplayString = drFormName.Item("FUMFUNCTIONID_PK").ToString
                        objMenu.ShowShortcutKeys = False
                        objMenu.AutoToolTip = False

                        FindParentMenu(mnuMain.Items, drFormName.Item("MEMParentIsn").ToString, objMenu)

                    End If

                End While

            End If
            ' The reader is closed here on success and in the Catch on failure.
            drFormName.Close()


            mnuMain.ShowItemToolTips = False

        Catch objX As Exception
            If drFormName IsNot Nothing Then drFormName.Close()
            MsgBox(objX.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Searches the item tree depth first for an item whose Name equals sName and adds objAdd to
    ''' its drop-down. If nothing matches, objAdd is added nowhere. Every item must be a
    ''' ToolStripMenuItem, or the loop's cast throws and the message box shows the error.
    ''' </summary>
    Private Sub FindParentMenu(ByVal itemcol As ToolStripItemCollection, ByVal sName As String, ByVal objAdd As ToolStripMenuItem)

        Try
            For Each objMain As ToolStripMenuItem In itemcol
                objMain.AutoToolTip = False
                If objMain.Name.Equals(sName) Then

                    objAdd.AutoToolTip = False
                    objMain.DropDownItems.Add(objAdd)
                Else
                    objAdd.AutoToolTip = False
                    If objMain.DropDownItems.Count > 0 Then
                        FindParentMenu(objMain.DropDownItems, sName, objAdd)
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the passed form the same width and height as this form.
    ''' </summary>
    Private Sub setSize(ByVal pForm As Form)
        Try
            With (pForm)
                .Width = Me.Width
                .Height = Me.Height
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the employee id for g_UserId and stores it in g_UserEmpId. When no row is found,
    ''' g_UserEmpId keeps its earlier value; the reader is closed in Finally either way.
    ''' </summary>
    Private Sub getUserInfo()

        Dim drFormName As System.Data.Common.DbDataReader = Nothing

        Select Case g_DbType
            Case DBTypeEnum.Access

                ' Both sides are upper-cased so the match ignores case, and single quotes in the
                ' id are doubled so the value stays inside the SQL literal.
                strSQL = "SELECT EMPLOYEEID as EMPID FROM USERMASTERUSM WHERE ucase(USMUSERID)='" & g_UserId.ToUpper.Replace("'", "''") & "'"
            Case DBTypeEnum.MySQL

                strSQL = "SELECT ifnull(EMPLOYEEID,'') as EMPID FROM USERMASTERUSM WHERE UPPER(USMUSERID)='" & g_UserId.ToUpper.Replace("'", "''") & "'"
        End Select

        Try

            drFormName = objCon.ExecuteReader(CommandType.Text, strSQL)

            If drFormName.HasRows Then

                drFormName.Read()
                g_UserEmpId = drFormName.Item("EMPID").ToString

            End If

        Catch objX As Exception
            Throw objX
        Finally

            If drFormName IsNot Nothing Then drFormName.Close()

        End Try

    End Sub

    Private Sub Logout()
        Me.Hide()

        ' Replaces the current principal with one built from empty strings before the login dialog
        ' is shown again.
        Dim iden As New MyIPrincipal("", "")
        My.User.CurrentPrincipal = iden

        LoginForm.ShowDialog()

        If My.User.IsAuthenticated Then
            g_UserId = My.User.Name
            Me.lblUserName.Text = My.User.Name
            ' Moves the four labels onto pctBase, so they are drawn over that picture box.
            Me.lbl1.Parent = Me.pctBase
            Me.lbl2.Parent = Me.pctBase
            Me.lblLoggedIn.Parent = Me.pctBase
            Me.lblUserName.Parent = Me.pctBase

            ' The employee id is refreshed before the menu is rebuilt for the user who logged in.
            getUserInfo()
            CreateMenu()

            Me.Show()
        Else
            Me.Close()

        End If

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

End Class
