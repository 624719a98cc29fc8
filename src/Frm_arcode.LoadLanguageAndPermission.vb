Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the language file is created before SetLanguage reads it, and
    ''' SetLanguage runs before CleckPermission so that mErrorMsg already holds the translated error
    ''' text if the permission query fails.
    ''' </summary>
    Private Sub Frm_arcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl) 'create language file if it isn't created
        ' Only parameters A and B are reset; parameter F is still read below to choose how the
        ' form starts.
        myFormParameterStrA = ""
        myFormParameterStrB = ""

        SetLanguage() 'language setting
        ' The title is stored only after SetLanguage, so it reflects the form text as it stands
        ' once the language lines have been applied.
        mFormtext = Me.Text
        CleckPermission()

        ' For any caller value other than "Frm_arcard" the form starts blank. Otherwise the lookup
        ' lists and defaults are filled, and a record is shown if TxtArcode already holds a code.
        If myFormParameterStrF <> "Frm_arcard" Then
            ClearText()
        Else
            SetArgroupcode()
            SetNationcode()
            SetOcccode()
            ' SetLanguage cleared this combo's items, so at least one item must have been added
            ' again by now; setting index 0 on an empty list throws.
            ComboArlevel.SelectedIndex = 0
            TxtComments.Text = ""
            SetTemp()
            TabControl.SelectedTab = TabPage1
            TxtArcode.Focus()
            ' The lookup is skipped when the code box is empty.
            If TxtArcode.TextLength > 0 Then
                ShowArcode(TxtArcode.Text)
            End If
        End If
    End Sub

    Private Sub SetLanguage()
        Dim myFilename, myDatastring As String
        ' The path is the startup folder, a Language subfolder, the form's Name and ".ns". If the
        ' file is missing, nothing is applied: controls keep their designer text and the message
        ' fields are left unset.
        myFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFilename) Then
        Else
            ' We know the file does exist. We've confirmed that within the If block.
            Using srDatabase As System.IO.StreamReader = System.IO.File.OpenText(myFilename)
                ' These lists are cleared first so that items added from the file's lines are not
                ' appended to earlier ones.
                ComboArlevel.Items.Clear()
                RpCartype.Items.Clear()

                myDatastring = srDatabase.ReadLine
                Dim nameValue() As String
                Dim strFieldtype As String

                Do Until myDatastring Is Nothing
                    ' Each line is comma-separated, and its first field is a tag that picks the
                    ' helper. A tag that matches no branch is ignored.
                    nameValue = Split(myDatastring, ",")
                    strFieldtype = Trim(nameValue(0))

                    If strFieldtype = "LAB" Or strFieldtype = "BTN" Or strFieldtype = "CHB" Or strFieldtype = "TOT" Or strFieldtype = "GRB" Or strFieldtype = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, nameValue)
                    End If
                    If strFieldtype = "RBT" Then
                        ShowLangRadio(Me, TabControl, nameValue)
                    End If
                    If strFieldtype = "CMB" Then
                        ShowLangCombo(Me, TabControl, nameValue)
                    End If
                    If strFieldtype = "FRM" Then
                        ShowLangForm(Me, nameValue)
                    End If
                    If strFieldtype = "TST" Or strFieldtype = "TSP" Then
                        ShowLangToolStrip(Me, nameValue)
                    End If
                    If strFieldtype = "GRD" Then
                        ShowLangGrid(Me, GridView, nameValue)
                    End If
                    If strFieldtype = "GRDC" Then
                        ShowLangGrid(Me, GridViewCar, nameValue)
                    End If
                    If strFieldtype = "GRDRPP" Then
                        ShowLangRpComboEdit(Me, RpCartype, nameValue)
                    End If
                    If strFieldtype = "MSG" Then
                        ' For MSG lines, the second field picks which message field gets the text.
                        ' For example, a line beginning "MSG,ERR" sets mErrorMsg.
                        If nameValue(1) = "ADD" Then mAddMsg = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "EDT" Then mEditMsg = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "DEL" Then mDeleteMsg = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "WAN" Then mWarningMsg = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "CLP" Then mDeletePicture = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "DUP" Then mDupMsg = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(nameValue(1), nameValue)
                        If nameValue(1) = "ERR" Then mErrorMsg = ShowLangMSG(nameValue(1), nameValue)
                    End If

                    myDatastring = srDatabase.ReadLine
                    ' At end of file ReadLine returns Nothing, which Trim turns into an empty
                    ' string. So end of file and the first blank line both end the loop, and no
                    ' line after a blank one is read.
                    If Trim(myDatastring).Length = 0 Then Exit Do
                Loop
                srDatabase.Close()
            End Using
        End If
    End Sub

    Private Sub CleckPermission()
        ' The provider follows myDatabasetype: 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL.
        ' Any other value leaves the existing myConn and myCmd in place.
        Select Case myDatabasetype
            Case 0 'MS Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim mFormname As String = Me.Name

        Try
            With myConn
                ' The connection is closed first because its ConnectionString cannot be changed
                ' while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position, so the parameters must be added with
            ' Usercode before Formname. The names matter only for the other two providers.
            If myDatabasetype = 0 Then
                strSql = "Select * From Permission Where Usercode=? "
                strSql = strSql & "And Formname=?"
            Else
                strSql = "Select * From Permission Where Usercode=@Usercode "
                strSql = strSql & "And Formname=@Formname"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                Dim prmUsercode As Object = .CreateParameter
                prmUsercode.ParameterName = "@Usercode"
                ' Appending "" turns a Nothing user code into an empty string.
                prmUsercode.Value = myUserCode & ""
                .Parameters.Add(prmUsercode)
                Dim prmFormname As Object = .CreateParameter
                prmFormname.ParameterName = "@Formname"
                prmFormname.Value = mFormname & ""
                .Parameters.Add(prmFormname)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read. With no match, the permission fields keep their
            ' earlier values and no button is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so "n" and "N" are treated alike. Only an exact "N"
                ' disables a button.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled unless both adding and editing are denied.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()

        Catch myexception As Exception
            ' The exception text is prefixed with the error message loaded from the language file.
            MessageBox.Show(mErrorMsg & myexception.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
End Class
