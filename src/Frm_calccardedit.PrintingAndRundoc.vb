' Builds the calculation card's printed invoice and proposes its next document number, choosing
' OleDb, SQL Server or MySQL classes from myDatabasetype (0, 1 or 2). PrintData fills a DataSet
' from View_calccard for the number in TxtDocno and enriches each row with condition data from
' Arcardhead and View_condition. It then hands the DataSet to a Stimulsoft report, which it either
' previews or opens in the designer. The code shares the myConn, myCmd, mySqldr and myAdapter
' fields. PrintData runs its lookups on whatever command myCmd already holds, while Rundoc creates
' a new connection and command and reads the Docno counter table.
Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    Private Sub PrintData(ByVal mChkprintdata As String)
        ' "P" means preview and checks mCanprint; any other value means design and checks
        ' mCandesign.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim BCG_R As New Stimulsoft.Report.StiReport
        Dim myRPTname As String
        ' Tax type index 0 or 1 uses the normal template and index 2 or higher uses the alternate
        ' one, so an index of 2 loads Rep_calccardinvoicetemp.mrt. The query filter below follows
        ' the same split.
        If ComboTaxtype.SelectedIndex < 2 Then
            myRPTname = myReportPath & "\Rep_calccardinvoice.mrt"
        Else
            myRPTname = myReportPath & "\Rep_calccardinvoicetemp.mrt"
        End If
        Dim strSql As String = ""
        Dim myDs As DataSet
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The aliased columns add Thaibaht, Engbaht, Conditionpaytype, Conditionchkdes and
            ' Meterrate to the filled table so the loop below can overwrite them per row. Their
            ' starting values are simply copies of Docno and Meterbeginno.
            strSql = "Select View_calccard.*, Docno As Thaibaht, Docno As Engbaht, Docno As Conditionpaytype, "
            strSql += " Docno As Conditionchkdes, Meterbeginno As Meterrate  "
            strSql += " From View_calccard "
            ' OleDb takes only positional "?" markers, so the parameter name added below does not
            ' matter there. SQL Server and MySQL bind by the @Docno name.
            strSql = strSql & " Where Docno=" & If(myDatabasetype = 0, "?", "@Docno") & " "
            If ComboTaxtype.SelectedIndex < 2 Then
                strSql += " And Taxtype<>'3' "
            Else
                strSql += " And Taxtype='3' "
            End If
            strSql += "Order By Items,Acccode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "View_calccard")
            ' An empty result stops only preview mode. Design mode continues with an empty table
            ' so the template can still be edited.
            If mChkprintdata = "P" Then
                If myDs.Tables("View_calccard").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            Dim mConditionpaytype As String
            Dim mConditioncode As String
            Dim mConditionchkdes As String
            Dim i As Integer
            Dim mElectriccode As String
            Dim mConditionrate As Decimal
            For i = 0 To myDs.Tables("View_calccard").Rows.Count - 1
                mConditioncode = ""
                mElectriccode = ""
                mConditionrate = 0
                mConditionpaytype = ""
                mConditionchkdes = "N"
                ' Paytype "12" looks up the water condition and rate on the card head and then
                ' matches Conditiontype '1'. Paytype "13" does the same with the electric fields
                ' and Conditiontype '2'. Any other pay type keeps the defaults set above: an empty
                ' pay type, a rate of 0 and "N".
                If myDs.Tables("View_calccard").Rows(i).Item("Paytype") = "12" Then
                    strSql = "Select * From Arcardhead "
                    strSql = strSql & " Where  Arcarddoc=" & If(myDatabasetype = 0, "?", "@Arcarddoc") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        ' myTr is attached only here on the Arcardhead queries. The later
                        ' condition queries reuse the same command object without resetting it.
                        .Transaction = myTr
                        .Parameters.Clear()
                        SetCmdParam("@Arcarddoc", myDs.Tables("View_calccard").Rows(i).Item("Arcarddoc"))
                        mySqldr = .ExecuteReader
                    End With
                    ' Only the first row is read. If there is no card head row, the condition code
                    ' stays empty and the condition query below still runs with it.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mConditioncode = mySqldr.Item("Watercondition")
                        mConditionrate = mySqldr.Item("Waterrate")
                    End If
                    mySqldr.Close()
                    strSql = "Select * From View_condition Where Conditioncode=" & If(myDatabasetype = 0, "?", "@Conditioncode") & " "
                    strSql = strSql & " And Conditiontype='1' "
                    ' For OleDb the two "?" markers are filled in the order the parameters are
                    ' added, so Conditioncode must be added before Quan. The bracket whose
                    ' Beginquan..Endquan range contains the quantity is selected.
                    strSql = strSql & " And " & If(myDatabasetype = 0, "?", "@Quan") & " Between Beginquan And Endquan  Order by Items "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Parameters.Clear()
                        SetCmdParam("@Conditioncode", mConditioncode)
                        SetCmdParam("@Quan", myDs.Tables("View_calccard").Rows(i).Item("Quan"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mConditionpaytype = mySqldr.Item("Conditionpaytype")
                        ' Only the first matching bracket in Items order is used. For example, a
                        ' quantity of 25 that falls in a bracket numbered Items 1 sets "Y", while
                        ' a match that first appears at Items 2 sets "N".
                        If mySqldr.Item("Items") = 1 Then
                            mConditionchkdes = "Y"
                        Else
                            mConditionchkdes = "N"
                        End If
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                ElseIf myDs.Tables("View_calccard").Rows(i).Item("Paytype") = "13" Then
                    strSql = "Select * From Arcardhead "
                    strSql = strSql & " Where  Arcarddoc=" & If(myDatabasetype = 0, "?", "@Arcarddoc") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        SetCmdParam("@Arcarddoc", myDs.Tables("View_calccard").Rows(i).Item("Arcarddoc"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mElectriccode = mySqldr.Item("Electriccondition")
                        mConditionrate = mySqldr.Item("Electricrate")
                    End If
                    mySqldr.Close()
                    strSql = "Select * From View_condition Where Conditioncode=" & If(myDatabasetype = 0, "?", "@Conditioncode") & " "
                    strSql = strSql & " And Conditiontype='2' "
                    strSql = strSql & " And " & If(myDatabasetype = 0, "?", "@Quan") & " Between Beginquan And Endquan  Order by Items "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Parameters.Clear()
                        SetCmdParam("@Conditioncode", mElectriccode)
                        SetCmdParam("@Quan", myDs.Tables("View_calccard").Rows(i).Item("Quan"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mConditionpaytype = mySqldr.Item("Conditionpaytype")
                        If mySqldr.Item("Items") = 1 Then
                            mConditionchkdes = "Y"
                        Else
                            mConditionchkdes = "N"
                        End If
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                End If
                ' The results are written back into the DataSet rows, not into the database, so
                ' the report sees the enriched values.
                myDs.Tables("View_calccard").Rows(i).Item("Conditionpaytype") = mConditionpaytype
                myDs.Tables("View_calccard").Rows(i).Item("Meterrate") = mConditionrate
                myDs.Tables("View_calccard").Rows(i).Item("Conditionchkdes") = mConditionchkdes
                ' Both amount-in-words columns are derived from the row's Totalall. The English
                ' version also receives the main and sub currency names.
                myDs.Tables("View_calccard").Rows(i).Item("Thaibaht") = ThaiBaht(myDs.Tables("View_calccard").Rows(i).Item("Totalall"))
                myDs.Tables("View_calccard").Rows(i).Item("Engbaht") = EngBaht(myDs.Tables("View_calccard").Rows(i).Item("Totalall"), myMaincurrency, mySubcurrency)
            Next
            ' The script language is set before Load and Compile. The variables are assigned
            ' afterwards so they land on the compiled report instance.
            BCG_R.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            BCG_R.Load(myRPTname)
            BCG_R.Compile()
            BCG_R("Companyname") = myCompanyName
            BCG_R("CompanySname") = myCompanySName
            BCG_R("Companyaddr1") = myCompanyAddr1
            BCG_R("Companyaddr2") = myCompanyAddr2
            BCG_R("Companytel") = myCompanyTel
            BCG_R("Companyfax") = myCompanyFax
            BCG_R("Companyemail") = myCompanyMail
            BCG_R("Companytax") = myCompanyTax
            BCG_R("Companybranchcode") = myCompanyBranchcode
            BCG_R("Printname") = myUserName
            ' The whole DataSet is registered, including the View_calccard table with its
            ' overwritten columns.
            BCG_R.RegData(myDs)

            If mChkprintdata = "P" Then
                BCG_R.Show()
            Else
                BCG_R.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' This also runs after the early Exit Sub and after errors. Closing a connection that
            ' is already closed has no effect in ADO.NET.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The parameter is created through the provider-neutral IDbCommand interface, so one helper
    ''' works for all three database types. With OleDb only the order of calls matters, not mName.
    ''' </summary>
    Private Sub SetCmdParam(ByVal mName As String, ByVal mValue As Object)
        Dim mParam As IDbDataParameter = myCmd.CreateParameter()
        mParam.ParameterName = mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
    End Sub


    ''' <summary>
    ''' This switches the form title to add mode and sets mChkrundoc before proposing a new number.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    Private Sub Rundoc()
        ' When document numbering is turned off, TxtDocno keeps whatever the user typed.
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                ' Both the connection and the command are created fresh for the chosen provider,
                ' so after this call myCmd matches myConn's type.
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The new number is the trimmed prefix joined to the formatted next counter value,
                ' so a stored Calccarddocrun of 41 passes 42 to RunDigit. The counter is only read
                ' here and is not incremented in the table. An empty Docno table leaves TxtDocno
                ' unchanged.
                TxtDocno.Text = Trim(mySqldr.Item("Calccarddocref")) & RunDigit(mySqldr.Item("Calccarddocrun") + 1)
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' There is no Finally block here, so the error path closes the connection itself
            ' before leaving.
            myConn.Close()
            Exit Sub
        End Try
    End Sub

End Class
