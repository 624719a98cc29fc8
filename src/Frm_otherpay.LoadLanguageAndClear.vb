' Prepares the other-payment form when it loads: it builds a language file from the form's
' controls, applies translated captions and message strings, reads the user's permissions for this
' form, and then resets the entry fields. The load handler fixes this order. SetLanguage runs
' before CleckPermission so that mErrorMsg already holds its translated prefix if the permission
' query fails. All of these routines share module-level state: the connection, command and reader
' objects, the message strings and the permission flags.
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    Private Sub Frm_otherpay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' The caption is saved after SetLanguage, so the stored base title is the translated one;
        ' ClearText rebuilds the title from this saved value each time it runs.
        mFormtext = Text
        CleckPermission()
        ClearText()
    End Sub

    Private Sub SetLanguage()
        Dim strline, sign, languagefile As String
        Dim strarr() As String
        ' The path is the startup folder, then Language, then the form name with the .ns
        ' extension. If the file is missing, nothing is translated, and the combos and message
        ' fields keep what they already hold.
        languagefile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(languagefile) = False Then
        Else
            Using StreamReader As System.IO.StreamReader = System.IO.File.OpenText(languagefile)
                ' Both lists are emptied before any line is read, so their entries can come only
                ' from the file. ClearText later selects month index up to 11 and tax index up to
                ' 2, so the file must supply at least twelve months and three tax types.
                ComboTaxtype.Items.Clear()
                ComboMonth.Items.Clear()
                strline = StreamReader.ReadLine
                Do While Not strline Is Nothing
                    ' Each line is comma-separated; the first field is a tag that decides which
                    ' handler receives the whole field array.
                    strarr = Split(strline, ",")
                    sign = Trim(strarr(0))

                    If sign = "LAB" Or sign = "BTN" Or sign = "CHB" Or sign = "TOT" _
                        Or sign = "GRB" Or sign = "TAB" Then

                        ShowLangText(Me, TabControl, ToolTip, strarr)
                    End If
                    If sign = "RBT" Then
                        ShowLangRadio(Me, TabControl, strarr)
                    End If

                    If sign = "CMB" Then
                        ShowLangCombo(Me, TabControl, strarr)
                    End If

                    If sign = "FRM" Then
                        ShowLangForm(Me, strarr)
                    End If
                    If sign = "TST" Or sign = "TSP" Then
                        ShowLangToolStrip(Me, strarr)
                    End If
                    If sign = "GRD" Then
                        ShowLangGrid(Me, GridView, strarr)
                    End If
                    If sign = "MSG" Then
                        ' MSG lines need a second field, which names the message slot that the
                        ' line fills.
                        If strarr(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "WAN1" Then
                            mWarningMsg1 = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "WAN3" Then
                            mWarningMsg3 = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "WAN4" Then
                            mWarningMsg4 = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "WAN5" Then
                            mWarningMsg5 = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "WAN6" Then
                            mWarningMsg6 = ShowLangMSG(strarr(1), strarr)
                        End If

                        If strarr(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "DUP2" Then
                            mDupMsg2 = ShowLangMSG(strarr(1), strarr)
                        End If
                        If strarr(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(strarr(1), strarr)
                        End If

                        If strarr(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(strarr(1), strarr)
                        End If
                    End If
                    strline = StreamReader.ReadLine

                    ' Reading stops at the first blank or whitespace-only line, so any lines after
                    ' it are ignored. At end of file strline is Nothing, and Trim returns an empty
                    ' string, so that case also exits here.
                    If Trim(strline).Length = 0 Then Exit Do
                Loop
                StreamReader.Close()
            End Using
        End If
    End Sub

    Private Sub CleckPermission()
        ' A value of 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL; any other value
        ' keeps whatever connection and command objects existed before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSQL, formname As String
        strSQL = ""
        formname = Me.Name
        Try
            With myConn
                ' The connection is closed first because a connection string cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds by position with a question mark, while the other providers use the
            ' named parameter. The same parameter object below serves both cases.
            strSQL = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            strSQL = strSQL & "And Formname='" & formname & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                Dim prmUser As Object = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                ' Concatenating with an empty string turns a Nothing user code into an empty
                ' string.
                prmUser.Value = "" & myUserCode
                .Parameters.Add(prmUser)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. If there is no row, the permission flags keep
            ' their earlier values and every toolbar button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save is disabled only when both add and edit are "N". Values are upper-cased
                ' first, so "n" counts too, and any other value, including empty, leaves the
                ' button enabled.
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
                    ' Closing is queued with BeginInvoke so that it runs after the Load handler
                    ' returns, instead of closing the form partway through loading.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The translated error prefix from the language file is placed before the exception
            ' text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        Text = SetMode(mFormtext, "Add")
        TxtDocno.Text = ""
        TxtDays.DateTime = Now.Date
        TxtTimes.Time = Timenow()
        TxtRoomcode.Text = ""
        TxtArcarddoc.Text = ""
        TxtDoccode.Text = ""
        ' The month index is zero-based, so March gives index 2.
        ComboMonth.SelectedIndex = DateAndTime.Month(Date.Now) - 1
        TxtDoctitle.Text = ""
        TxtDocname.Text = ""
        TxtDocidcard.Text = ""
        TxtDocaddr1.Text = ""
        TxtDocaddr2.Text = ""
        TxtDocbranchcode.Text = ""
        TxtDoctel.Text = ""
        TxtDocfax.Text = ""
        TxtDocemail.Text = ""
        ' Tax settings "1" to "3" map to indexes 0 to 2; any other value leaves the current
        ' selection unchanged.
        If mySetTax = "1" Then
            ComboTaxtype.SelectedIndex = 0
        ElseIf mySetTax = "2" Then
            ComboTaxtype.SelectedIndex = 1
        ElseIf mySetTax = "3" Then
            ComboTaxtype.SelectedIndex = 2
        End If
        TxtTaxrate.Value = myTaxrate
        TxtDocwebsite.Text = ""
        TxtComments.Text = ""
        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtTotalamount.Value = 0
        SetTemp()

        Dim yy As Integer = DateTime.Now.Year
        TxtYear.Text = yy
        ' For Thai, the year is shown in the Buddhist era: a year below 2500 gets 543 added, so
        ' 2024 becomes 2567. A year of 2500 or more is shown as it is.
        If myLanguage = "TH" Then
            If yy < 2500 Then
                TxtYear.Text = yy + 543
            End If
        End If
    End Sub

End Class
