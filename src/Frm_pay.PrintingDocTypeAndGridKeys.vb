' Prints or designs a payment document report, resets the party fields when the document type
' changes, and maps function keys on the grid to form actions. PrintData uses myDatabasetype to
' choose OleDb (0), SqlClient (1) or MySql (2) objects, loads the View_pay rows for the current
' document number and fills a Stimulsoft report with company details and the total in words. It
' then shows or designs the report and logs the action in a transaction on the same connection.
' The grid focus handlers switch KeyPreview off while the grid has focus, so the grid's KeyDown
' handler gets the function keys without the form seeing them first.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An argument of "P" previews the report and any other value opens the designer. The matching
    ''' permission flag (mCanprint or mCandesign) set to "N" makes the method exit silently.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        ' For a type outside 0–2, no new objects are created and the shared myConn and myCmd keep
        ' whatever they already hold.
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

        Dim myReport As New Stimulsoft.Report.StiReport
        Dim myFileName As String
        Dim mySQL As String

        myFileName = ""
        myFileName = myReportPath & "\" & "Rep_pay.mrt"
        mySQL = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing first lets the connection string be reassigned, so a connection left
                ' open elsewhere is reopened with myStrConn.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySQL = "Select * From View_pay Where Docno=@Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim myOleDbCmd As New OleDb.OleDbCommand(mySQL, myConn)
                    myOleDbCmd.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    myAdapter.SelectCommand = myOleDbCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim mySqlCmd As New SqlClient.SqlCommand(mySQL, myConn)
                    mySqlCmd.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    myAdapter.SelectCommand = mySqlCmd
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim myMySqlCmd As New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                    myMySqlCmd.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    myAdapter.SelectCommand = myMySqlCmd
            End Select

            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet, "View_pay")
            ' The empty-result check applies only to preview. In design mode the designer opens
            ' even when no row matches, for example for an unsaved document number.
            If mChkprintdata = "P" Then
                If myDataSet.Tables("View_pay").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' The Finally block closes the connection again, which has no effect on a
                    ' connection that is already closed.
                    myConn.Close()
                    Exit Sub
                End If
            End If
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

            myReport.Load(myFileName)
            myReport.Compile()
            ' Report variables are assigned after Compile, so the compiled report receives the
            ' company and printer values.
            myReport("Companyname") = myCompanyName
            myReport("CompanySname") = myCompanySName
            myReport("Companyaddr1") = myCompanyAddr1
            myReport("Companyaddr2") = myCompanyAddr2
            myReport("Companytel") = myCompanyTel
            myReport("Companyfax") = myCompanyFax
            myReport("Companyemail") = myCompanyMail
            myReport("Companytax") = myCompanyTax
            myReport("Printname") = myUserName
            ' Only one amount-in-words variable is filled. "TH" fills Thaibaht, and any other
            ' language fills Engbaht using the main and sub currency names.
            If myLanguage = "TH" Then
                myReport("Thaibaht") = ThaiBaht(TxtTotalall.Value)
            Else
                myReport("Engbaht") = EngBaht(TxtTotalall.Value, myMaincurrency, mySubcurrency)
            End If

            ' The data set is registered with its table named View_pay, which the template's data
            ' source must match.
            myReport.RegData(myDataSet)
            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            ' Logging runs only after Show or Design returns. The action code is "P" for preview
            ' and "S" for design, and the log helper is chosen to match the provider.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Select Case myDatabasetype
                Case 0
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                Case 1
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                Case 2
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
            End Select
            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            ' If logging throws, Commit is never reached and the error is shown after mErrorMsg.
            ' Finally restores the cursor and closes the connection on every path.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both branches clear the same ten party fields, so any change of document type discards
    ''' entered party details. Index 0 shows the AP code label and any other index shows the AR code
    ''' label.
    ''' </summary>
    Private Sub ComboDoctype_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDoctype.SelectedValueChanged
        If ComboDoctype.SelectedIndex = 0 Then
            LbArcode.Visible = False
            LbApcode.Visible = True
            TxtDoccode.Text = ""
            TxtDoctitle.Text = ""
            TxtDocname.Text = ""
            TxtDocaddr1.Text = ""
            TxtDocaddr2.Text = ""
            TxtDoctel.Text = ""
            TxtDocfax.Text = ""
            TxtDocemail.Text = ""
            TxtDocidcard.Text = ""
            TxtDocbranchcode.Text = ""
        Else
            LbArcode.Visible = True
            LbApcode.Visible = False
            TxtDoccode.Text = ""
            TxtDoctitle.Text = ""
            TxtDocname.Text = ""
            TxtDocaddr1.Text = ""
            TxtDocaddr2.Text = ""
            TxtDoctel.Text = ""
            TxtDocfax.Text = ""
            TxtDocemail.Text = ""
            TxtDocidcard.Text = ""
            TxtDocbranchcode.Text = ""
        End If
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Restoring KeyPreview when the grid loses focus lets the form receive keys before its
    ''' controls again.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Each key is tested separately: F2 saves, F3 deletes, F4 clears, F5 previews, F6 designs, F9
    ''' closes and F12 passes the title text through SwitchMode.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        End If
        ' In VB "=" binds tighter than "And", so this tests Ctrl together with L. Unless myVersion
        ' is "SS", it passes the form name through myFormParameterStrA and opens the language form
        ' modally at myScreenX, myScreenY.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim newfrm As New Frm_language
                newfrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                newfrm.ShowDialog()
            End If
        End If
    End Sub

End Class
