' Prints or designs the maintenance-room report, and fills the person, technician, room and card
' fields from lookup queries. Each database routine creates OleDb, SQL Server or MySQL objects
' according to myDatabasetype. It then opens the shared myConn with myStrConn, runs one
' parameterized query and closes the connection. Lookups run when a code box loses focus, or after
' a seek dialog leaves a code in myFormParameterStrA, and they copy the first matching row into
' the text boxes. PrintData also writes an access-log entry inside a transaction after showing the
' report viewer or designer.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An argument of "P" opens the report viewer, which requires mCanprint. Any other value opens
    ''' the designer, which requires mCandesign. The same argument later picks log action "P" or
    ''' "S".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mDataSet As DataSet
        Dim mSql, mReportPath As String
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        ' If myDatabasetype is anything other than 0, 1 or 2, myConn and myCmd keep whatever
        ' objects an earlier call left in them.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mReport As New Stimulsoft.Report.StiReport
        mSql = ""
        mReportPath = ""
        mReportPath = myReportPath & "\Rep_maintainroom.mrt"
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' myConn is a shared field, so an earlier routine may have left it open; it is
                ' closed before its connection string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Maintainroom Where Docno=@Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' The single query parameter is the document number taken from TxtDocno as typed.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, "Maintainroom")
            ' Only printing stops on an empty result. Design mode still opens the template with an
            ' empty dataset, so the layout can be edited without a saved document.
            If mChkprintdata = "P" Then
                If mDataSet.Tables("Maintainroom").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            mReport.Load(mReportPath)
            ' The template is compiled before the company and user variables are assigned, so the
            ' indexer assignments below target the compiled report.
            mReport.Compile()
            mReport("Companyname") = myCompanyName
            mReport("CompanySname") = myCompanySName
            mReport("Companyaddr1") = myCompanyAddr1
            mReport("Companyaddr2") = myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Companyfax") = myCompanyFax
            mReport("Companyemail") = myCompanyMail
            mReport("Companytax") = myCompanyTax
            mReport("Printname") = myUserName
            ' Sets only one amount-in-words variable from TxtTotalall. With myLanguage "TH" it
            ' fills Thaibaht; otherwise it fills Engbaht, built with the main and sub currency
            ' names.
            If myLanguage = "TH" Then mReport("Thaibaht") = ThaiBaht(TxtTotalall.Value) Else mReport("Engbaht") = EngBaht(TxtTotalall.Value, myMaincurrency, mySubcurrency)
            mReport.RegData(mDataSet)
            If mChkprintdata = "P" Then mReport.Show() Else mReport.Design()
            ' The log entry is written on the same open connection inside a ReadCommitted
            ' transaction, and the helper receives myConn, myCmd and myTr. If the log call throws,
            ' Commit is skipped and the Catch shows the error.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Select Case myDatabasetype
                Case 0
                    If mChkprintdata = "P" Then SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr) Else SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                Case 1
                    If mChkprintdata = "P" Then SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr) Else SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                Case 2
                    If mChkprintdata = "P" Then SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr) Else SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            ' The exception text is appended to mErrorMsg. The Finally block then restores the
            ' cursor and closes myConn; it also runs after the early Exit Sub on an empty print
            ' result.
            MessageBox.Show(mErrorMsg & (ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The length check is not trimmed, so a box holding only spaces still triggers a lookup, while
    ''' an empty box skips it.
    ''' </summary>
    Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        If TxtPersoncode.Text.Length > 0 Then ShowPersoncode(TxtPersoncode.Text, "P")
    End Sub

    Private Sub BtnSeekPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim SubForm As New Frm_seekpersoncode
        SubForm.Location = New Point(myScreenX, myScreenY)
        SubForm.ShowDialog(Me)
        ' The seek dialog passes its selection back through the shared myFormParameterStrA; a
        ' blank value leaves the person fields unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then ShowPersoncode(myFormParameterStrA, "P")
    End Sub

    ''' <summary>
    ''' Fills the technician fields rather than the person fields, because it passes type "S".
    ''' </summary>
    Private Sub TxtServicecode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTechcode.Leave
        If TxtTechcode.Text.Length > 0 Then ShowPersoncode(TxtTechcode.Text, "S")
    End Sub

    Private Sub BtnServicecode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTechcode.Click
        Dim SubForm As New Frm_seekpersoncode
        SubForm.Location = New Point(myScreenX, myScreenY)
        SubForm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then ShowPersoncode(myFormParameterStrA, "S")
    End Sub

    ''' <summary>
    ''' An mType of "P" fills the person boxes, and any other value fills the technician boxes. A
    ''' code with no match leaves every box unchanged and shows no message.
    ''' </summary>
    Private Sub ShowPersoncode(ByVal SeekCode As String, ByVal mType As String)
        Dim mSql, mSqlrec, mRefDoctype As String
        If SeekCode.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSqlrec = "" : mSql = "" : mRefDoctype = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Personcode Where Personcode=@Personcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Personcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, before HasRows is checked, so the item reads below run against
            ' the first matching row only.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If mType = "P" Then
                    ' Writing the code back replaces the typed text with the value stored in
                    ' Personcode.
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                    TxtPersontitle.Text = mySqldr.Item("Persontitle")
                    TxtPersonname.Text = mySqldr.Item("Personname")
                Else
                    TxtTechcode.Text = mySqldr.Item("Personcode")
                    TxtTechtitle.Text = mySqldr.Item("Persontitle")
                    TxtTechname.Text = mySqldr.Item("Personname")
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & (ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        ' Searches Arcardhead by its Roomcode column rather than by the default Arcarddoc column.
        If Trim(TxtRoomcode.Text).Length > 0 Then ShowArcard(TxtRoomcode.Text, "Roomcode")
    End Sub

    Private Sub BtnRoomcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRoomcode.Click
        Dim SubForm As New Frm_seekarcard
        SubForm.Location = New Point(myScreenX, myScreenY)
        SubForm.ShowDialog(Me)
        ' The dialog result is looked up as a card document number, since ShowArcard is called
        ' with its default field.
        If Trim(myFormParameterStrA).Length > 0 Then ShowArcard(myFormParameterStrA)
    End Sub

    Private Sub TxtRefdoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcarddoc.Leave
        If Trim(TxtArcarddoc.Text).Length > 0 Then ShowArcard(TxtArcarddoc.Text)
    End Sub
    Private Sub ShowArcard(ByVal SeekDoc As String, Optional ByVal mField As String = "Arcarddoc")
        Dim mSql As String
        If SeekDoc.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Arcardhead Where " & mField & " =@Arcarddoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Arcarddoc", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & (ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The caption is switched to Add mode and mChkrundoc is set to "Y" before Rundoc is called, so
    ''' Rundoc runs with that flag already set.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
End Class
