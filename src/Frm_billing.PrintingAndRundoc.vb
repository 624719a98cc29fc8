' Prints or designs a billing document read from View_billing, and fills in the next document
' number from a running counter. PrintData opens a connection of the kind chosen by myDatabasetype
' (0 OleDb, 1 SqlClient, 2 MySQL) and fills a DataSet. For each water or electric row it looks up
' the card's condition code, rate and matching quantity band, and writes them into aliased columns
' before passing the data to a Stimulsoft report. CmdParamName and AddCmdParameter keep SQL
' placeholders and parameter objects consistent across the three providers. The shared myConn,
' myCmd and mySqldr fields are reused step by step, and each reader is closed before the command
' runs again.
Imports MySql.Data
Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "S" opens the report designer instead of the viewer, and it is allowed only when mCandesign
    ''' is not "N".
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("S")
    End Sub

    ''' <summary>
    ''' "P" shows the report in the viewer and requires mCanprint not to be "N".
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    ''' <summary>
    ''' Any value other than "P" is treated as design mode. Nothing happens when mStatus is "C" or
    ''' when the permission flag for the chosen mode is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mStatus = "C" Then Exit Sub
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Only the connection is created here; myCmd is not recreated and is used as it stands in
        ' the lookups below.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select
        Dim Report As New Stimulsoft.Report.StiReport
        Dim Reportpath As String = ""
        ' Tax type indexes above 1 use the template layout, and indexes 0 and 1 use the tax
        ' layout.
        If ComboTaxtype.SelectedIndex > 1 Then
            Reportpath = myReportPath & "\Rep_billingtemp.mrt"
        Else
            Reportpath = myReportPath & "\Rep_billingtax.mrt"
        End If
        Dim Strsql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb takes positional "?" placeholders, so the parameter name given to AddWithValue
            ' matters only for SqlClient and MySQL.
            Dim mDocnoParam As String = "@Docno"
            If myDatabasetype = 0 Then mDocnoParam = "?"
            ' Docno is aliased twice and Meterbeginno once only to give the DataSet spare columns,
            ' which the loop below overwrites with the pay type, the Y/N flag and the rate.
            Strsql = "Select View_billing.*, View_billing.Docno As Conditionpaytype, "
            Strsql &= " View_billing.Docno As Conditionchkdes,View_billing.Meterbeginno As Meterrate  "
            Strsql &= " From View_billing "
            Strsql &= " Where Docno=" & mDocnoParam & " And Billingstatus = 'N' "
            Strsql &= " And Refdoctype = '1' "
            Strsql &= " Order By Items,Acccode "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter(Strsql, CType(myConn, OleDb.OleDbConnection))
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter(Strsql, CType(myConn, SqlClient.SqlConnection))
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter(Strsql, CType(myConn, MySqlClient.MySqlConnection))
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim dtsource As New DataSet
            myAdapter.Fill(dtsource, "View_billing")
            ' An empty result stops only printing; design mode still opens the report with no rows
            ' so the layout can be edited.
            If mChkprintdata = "P" Then
                If dtsource.Tables("View_billing").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            Dim i As Integer
            For i = 0 To dtsource.Tables("View_billing").Rows.Count - 1
                Dim mConditioncode As String = ""
                Dim mElectriccode As String = ""
                Dim mWaterrate As Decimal = 0
                Dim mConditionpaytype As String = ""
                Dim mChkdes As String = "N"
                ' Paytype "12" marks water rows and "13" electric rows. Every other row keeps the
                ' defaults: an empty Conditionpaytype, rate 0 and flag "N".
                If dtsource.Tables("View_billing").Rows(i).Item("Paytype") = "12" Then
                    'Water
                    Strsql = "Select * From Arcardhead "
                    Strsql &= " Where  Arcarddoc=" & CmdParamName("Arcarddoc") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddCmdParameter("Arcarddoc", dtsource.Tables("View_billing").Rows(i).Item("Arcarddoc"))
                        mySqldr = .ExecuteReader
                    End With
                    ' Only the first matching card header is read; if none exists, the condition
                    ' code stays empty and the band lookup below runs with an empty code.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mConditioncode = mySqldr.Item("Watercondition")
                        mWaterrate = mySqldr.Item("Waterrate")
                    End If
                    mySqldr.Close()
                    ' Finds the water band (Conditiontype '1') whose Beginquan to Endquan range
                    ' contains the row's quantity; for example, Quan 15 with bands 0–10 and 11–20
                    ' matches the 11–20 band. Parameters are added in placeholder order because
                    ' OleDb binds "?" markers by position.
                    Strsql = "Select * From View_condition Where Conditioncode=" & CmdParamName("Conditioncode") & " "
                    Strsql &= " And Conditiontype='1' "
                    Strsql &= " And " & CmdParamName("Quan") & " Between Beginquan And Endquan "
                    Strsql &= " Order by Items "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Strsql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddCmdParameter("Conditioncode", mConditioncode)
                        AddCmdParameter("Quan", dtsource.Tables("View_billing").Rows(i).Item("Quan"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mConditionpaytype = mySqldr.Item("Conditionpaytype")
                        ' The flag becomes "Y" only when the first matched band, in Items order,
                        ' has Items equal to 1.
                        If mySqldr.Item("Items") = 1 Then
                            mChkdes = "Y"
                        Else
                            mChkdes = "N"
                        End If
                    End If
                    mySqldr.Close()
                ElseIf dtsource.Tables("View_billing").Rows(i).Item("Paytype") = "13" Then
                    'Electric
                    Strsql = "Select * From Arcardhead "
                    Strsql &= " Where  Arcarddoc=" & CmdParamName("Arcarddoc") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddCmdParameter("Arcarddoc", dtsource.Tables("View_billing").Rows(i).Item("Arcarddoc"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The electric rate is also stored in mWaterrate, because that one
                        ' variable feeds the Meterrate column for both utilities.
                        mElectriccode = mySqldr.Item("Electriccondition")
                        mWaterrate = mySqldr.Item("Electricrate")
                    End If
                    mySqldr.Close()
                    ' The same band lookup as the water branch, but for electric bands
                    ' (Conditiontype '2').
                    Strsql = "Select * From View_condition Where Conditioncode=" & CmdParamName("Conditioncode") & " "
                    Strsql &= " And Conditiontype='2' "
                    Strsql &= " And " & CmdParamName("Quan") & " Between Beginquan And Endquan "
                    Strsql &= " Order by Items "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Strsql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddCmdParameter("Conditioncode", mElectriccode)
                        AddCmdParameter("Quan", dtsource.Tables("View_billing").Rows(i).Item("Quan"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mConditionpaytype = mySqldr.Item("Conditionpaytype")
                        If mySqldr.Item("Items") = 1 Then
                            mChkdes = "Y"
                        Else
                            mChkdes = "N"
                        End If
                    End If
                    mySqldr.Close()
                End If
                ' Writes the looked-up values back into the aliased columns, so the report reads
                ' them as ordinary fields of View_billing.
                dtsource.Tables("View_billing").Rows(i).Item("Conditionpaytype") = mConditionpaytype
                dtsource.Tables("View_billing").Rows(i).Item("Meterrate") = mWaterrate
                dtsource.Tables("View_billing").Rows(i).Item("Conditionchkdes") = mChkdes
            Next
            Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            ' The script language is set before loading, and report variables are assigned only
            ' after Compile.
            Report.Load(Reportpath)
            Report.Compile()
            Report("Companyname") = myCompanyName
            Report("CompanySname") = myCompanySName
            Report("Companyaddr1") = myCompanyAddr1
            Report("Companyaddr2") = myCompanyAddr2
            Report("Companytel") = myCompanyTel
            Report("Companyfax") = myCompanyFax
            Report("Companyemail") = myCompanyMail
            Report("Companytax") = myCompanyTax
            Report("Companybranchcode") = myCompanyBranchcode
            Report("Printname") = myUserName
            ' The amount in words comes from TxtTotalall on the form, not from the fetched rows.
            Report("Thaibaht") = ThaiBaht(TxtTotalall.Value)
            Report("Engbaht") = EngBaht(TxtTotalall.Value, myMaincurrency, mySubcurrency)
            ' Registers the DataSet, so the report's View_billing data source resolves to the
            ' table filled and adjusted above.
            Report.RegData(dtsource)
            If mChkprintdata = "P" Then
                Report.Show()
            Else
                Report.Design()
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Clearing the parameters stops the shared myCmd from carrying this call's values into
            ' its next use.
            If myCmd IsNot Nothing Then myCmd.Parameters.Clear()
            myConn.Close()
        End Try
    End Sub

    Private Function CmdParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' The "@" name is always set. For OleDb only the order of adding counts, so calls must follow
    ''' the order of the placeholders in the SQL text.
    ''' </summary>
    Private Sub AddCmdParameter(ByVal mName As String, ByVal mValue As Object)
        Dim mParam As IDbDataParameter = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Switches the form title to add mode and sets mChkrundoc before generating the number.
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    ''' <summary>
    ''' Does nothing when myRunDoc is "N". Otherwise it creates a fresh connection and command for
    ''' the selected provider, so myCmd afterwards matches the connection type used by PrintData.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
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
            ' Only the first Docno row is used, and the counter is only displayed here, not stored
            ' back. For example, Billingdocrun 41 gives the trimmed Billingdocref prefix followed
            ' by RunDigit(42).
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtDocno.Text = Trim(mySqldr.Item("Billingdocref")) & RunDigit(mySqldr.Item("Billingdocrun") + 1)

            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closing in the catch block releases the connection when the query or read fails; an
            ' open reader is left as it is.
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnRuntaxdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRuntaxdoc.Click
        ' Sets mChkruntax to "Y" before delegating to RundocTax.
        mChkruntax = "Y"
        RundocTax()
    End Sub
End Class
