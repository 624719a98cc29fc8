' Builds a Stimulsoft invoice report for the calc card documents of one pay period, then either
' shows it or opens it in the designer, and wires the list form's find, grid and delete events.
' PrintData opens a connection for the configured provider and fills a View_calccard table with
' head and detail rows joined to the card head. It then walks each row: for pay types 12 and 13 it
' reads the card's condition code and rate and a matching quantity band, and writes these and the
' total in words back into the row before registering the data with the report. ParamName and
' AddParam share the placeholder scheme: positional "?" for OleDb and "@name" otherwise, so
' parameters must be added in the order their placeholders appear in the SQL.
Imports System.Data.Sql
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A value of "P" previews the report and any other value opens the designer. Each path is
    ''' refused when its own permission flag is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value leaves myConn as it already
        ' was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select
        Dim ds As DataSet
        Dim rpName As String
        Dim rpn As Stimulsoft.Report.StiReport = New Stimulsoft.Report.StiReport
        ' The template chosen here must agree with the tax-type filter added further down, which
        ' tests the same checkbox.
        If ChkPrinttype.Checked = True Then
            rpName = myReportPath & "\Rep_calccardinvoice.mrt"
        Else
            rpName = myReportPath & "\Rep_calccardinvoicetemp.mrt"
        End If

        Dim sqlcmd1 As String
        sqlcmd1 = ""
        Dim mDes As String
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ADO.NET does not allow the connection string to be changed on an open
                ' connection, so any open connection is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mDes = TxtDes.Text
            sqlcmd1 = " SELECT     Calccardhead.*, Calccarddetail.Items, Calccarddetail.Acccode, Calccarddetail.Accdes, Calccarddetail.Acctype, Calccarddetail.Paytype, Calccarddetail.Taxcalc, "
            sqlcmd1 &= " Calccarddetail.Meterbeginno, Calccarddetail.Meterendno, Calccarddetail.Quan, Calccarddetail.Usecount, Calccarddetail.Price, Calccarddetail.Sumprice,"
            sqlcmd1 &= " Calccarddetail.Reduceitempercent, Calccarddetail.Reduceitemmoney, Calccarddetail.Priceamount, Calccarddetail.Moneytrade, Calccarddetail.Moneytax,"
            ' Docno and Meterbeginno are selected again under extra names. This gives
            ' View_calccard the Thaibaht, Engbaht, Conditionpaytype, Conditionchkdes and Meterrate
            ' columns that the per-row loop then assigns.
            sqlcmd1 &= " Calccarddetail.Amount, Arcardhead.Cardstatus,Calccardhead.Docno As Thaibaht,Calccardhead.Docno As Engbaht,Calccardhead.Docno As Conditionpaytype, "
            sqlcmd1 &= " Calccardhead.Docno As Conditionchkdes,Calccarddetail.Meterbeginno As Meterrate  "
            sqlcmd1 &= " FROM (Arcardhead INNER JOIN "
            sqlcmd1 &= " Calccardhead ON Arcardhead.Arcarddoc = Calccardhead.Arcarddoc) INNER JOIN "
            sqlcmd1 &= " Calccarddetail ON Calccardhead.Docno = Calccarddetail.Docno"
            sqlcmd1 &= " Where Calccardhead.Payitem=" & ParamName("Payitem") & " "
            ' The search text is matched against seven columns. Each column gets its own parameter
            ' because OleDb's positional "?" cannot reuse one value.
            If mDes <> "" Then
                sqlcmd1 &= " And (Calccardhead.Docno Like " & ParamName("Des1") & " Or Calccardhead.Arcarddoc Like " & ParamName("Des2") & " "
                sqlcmd1 &= " Or Calccardhead.Roomcode Like " & ParamName("Des3") & " Or Calccardhead.Roomname Like " & ParamName("Des4") & " "
                sqlcmd1 &= " Or Calccardhead.Docname Like " & ParamName("Des5") & " Or Calccardhead.Doctel Like " & ParamName("Des6") & " "
                sqlcmd1 &= " Or Calccardhead.Docidcard Like " & ParamName("Des7") & " ) "
            End If
            ' When checked, only documents whose tax type is not '3' are printed. When unchecked,
            ' only type '3' documents are printed.
            If ChkPrinttype.Checked = True Then
                sqlcmd1 &= " And Calccardhead.Taxtype<>'3' "
            Else
                sqlcmd1 &= " And Calccardhead.Taxtype='3' "
            End If
            sqlcmd1 &= " And Calccardhead.Calccardstatus='N' "
            sqlcmd1 &= " And Arcardhead.Cardstatus='N' "
            sqlcmd1 &= " Order by Calccardhead.Roomcode,Calccarddetail.Items "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sqlcmd1, myConn)

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sqlcmd1, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sqlcmd1, myConn)

            End Select
            ' Casting to IDbCommand lets AddParam add parameters the same way for all three
            ' providers.
            Dim selCmd As IDbCommand = CType(myAdapter.SelectCommand, IDbCommand)
            ' The period key is the year text, a hyphen, and the first two characters of the month
            ' combo's text.
            AddParam(selCmd, "Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            If mDes <> "" Then
                Dim k As Integer
                ' Des1 to Des7 are added in the same order as their placeholders, which OleDb
                ' requires. Each value is wrapped in % so the text can match anywhere in the
                ' column.
                For k = 1 To 7
                    AddParam(selCmd, "Des" & k, "%" & mDes & "%")
                Next k
            End If
            ds = New DataSet
            myAdapter.Fill(ds, "View_calccard")

            ' An empty result stops only a preview. Design mode goes on, so the designer can open
            ' with no rows.
            If mChkprintdata = "P" Then
                If ds.Tables("View_calccard").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If


            Dim I As Integer
            Dim mWateritem As String
            Dim mElectricitem As String
            Dim mMeterrate As Decimal
            Dim mPaytype As String
            Dim mChkdes As String
            ' Each row starts from defaults: empty pay type, rate 0 and check flag "N". Only pay
            ' types "12" and "13" replace these defaults, through the card and condition lookups.
            For I = 0 To ds.Tables("View_calccard").Rows.Count - 1
                mWateritem = ""
                mElectricitem = ""
                mMeterrate = 0
                mPaytype = ""
                mChkdes = "N"
                If ds.Tables("View_calccard").Rows(I)!Paytype = "12" Then
                    sqlcmd1 = "Select * From Arcardhead "
                    sqlcmd1 &= " Where  Arcarddoc=" & ParamName("Arcarddoc") & " "
                    ' myCmd is shared between queries, so its parameters are cleared before each
                    ' reuse. Otherwise earlier parameters would pile up and shift OleDb's
                    ' positional binding.
                    CType(myCmd, IDbCommand).Parameters.Clear()
                    AddParam(CType(myCmd, IDbCommand), "Arcarddoc", ds.Tables("View_calccard").Rows(I)!Arcarddoc)

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlcmd1
                        .Connection = myConn
                        .Transaction = myTr
                    End With
                    mySqldr = myCmd.ExecuteReader
                    With mySqldr
                        ' If the card is not found, the condition code stays empty and the rate
                        ' stays 0. The band lookup below still runs with that empty code.
                        .Read()
                        If .HasRows = True Then
                            mWateritem = .Item("Watercondition")
                            mMeterrate = .Item("Waterrate")
                        End If
                        .Close()
                    End With

                    ' The query picks the water condition band whose Beginquan to Endquan range
                    ' holds this row's quantity. Only the first row by Items is read. For example,
                    ' with quantity 15 and bands 0–10 (Items 1) and 11–20 (Items 2), band 2 is
                    ' chosen and the check flag becomes "N".
                    sqlcmd1 = "Select * From View_condition Where Conditioncode=" & ParamName("Conditioncode") & " "
                    sqlcmd1 &= " And Conditiontype='1' "
                    sqlcmd1 &= " And " & ParamName("Quan") & " Between Beginquan And Endquan  Order by Items "
                    CType(myCmd, IDbCommand).Parameters.Clear()
                    AddParam(CType(myCmd, IDbCommand), "Conditioncode", mWateritem)
                    AddParam(CType(myCmd, IDbCommand), "Quan", ds.Tables("View_calccard").Rows(I)!Quan)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlcmd1
                        .Connection = myConn
                    End With
                    mySqldr = myCmd.ExecuteReader
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mPaytype = .Item("Conditionpaytype")
                            ' The flag is "Y" only when the matching band is the first one by
                            ' Items.
                            If .Item("Items") = 1 Then
                                mChkdes = "Y"
                            Else
                                mChkdes = "N"
                            End If
                        End If
                        .Close()
                    End With
                ElseIf ds.Tables("View_calccard").Rows(I)!Paytype = "13" Then
                    sqlcmd1 = "Select * From Arcardhead "
                    sqlcmd1 &= " Where  Arcarddoc=" & ParamName("Arcarddoc") & " "
                    CType(myCmd, IDbCommand).Parameters.Clear()
                    AddParam(CType(myCmd, IDbCommand), "Arcarddoc", ds.Tables("View_calccard").Rows(I)!Arcarddoc)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlcmd1
                        .Connection = myConn
                        .Transaction = myTr
                    End With
                    mySqldr = myCmd.ExecuteReader
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mElectricitem = .Item("Electriccondition")
                            mMeterrate = .Item("Electricrate")
                        End If
                        .Close()
                    End With
                    sqlcmd1 = "Select * From View_condition Where Conditioncode=" & ParamName("Conditioncode") & " "
                    sqlcmd1 &= " And Conditiontype='2' "
                    sqlcmd1 &= " And " & ParamName("Quan") & " Between Beginquan And Endquan  Order by Items "
                    CType(myCmd, IDbCommand).Parameters.Clear()
                    AddParam(CType(myCmd, IDbCommand), "Conditioncode", mElectricitem)
                    AddParam(CType(myCmd, IDbCommand), "Quan", ds.Tables("View_calccard").Rows(I)!Quan)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlcmd1
                        .Connection = myConn
                    End With
                    mySqldr = myCmd.ExecuteReader
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mPaytype = .Item("Conditionpaytype")
                            If .Item("Items") = 1 Then
                                mChkdes = "Y"
                            Else
                                mChkdes = "N"
                            End If
                        End If
                        .Close()
                    End With
                End If
                ' The computed values are written straight into the DataTable row. They are not
                ' saved to the database, so only the report sees them.
                ds.Tables("View_calccard").Rows(I)!Conditionpaytype = mPaytype
                ds.Tables("View_calccard").Rows(I)!Meterrate = mMeterrate
                ds.Tables("View_calccard").Rows(I)!Conditionchkdes = mChkdes
                ' The wording columns are derived from the row's Totalall. EngBaht also receives
                ' the main and sub currency settings.
                ds.Tables("View_calccard").Rows(I)!Thaibaht = ThaiBaht(ds.Tables("View_calccard").Rows(I)!Totalall)
                ds.Tables("View_calccard").Rows(I)!Engbaht = EngBaht(ds.Tables("View_calccard").Rows(I)!Totalall, myMaincurrency, mySubcurrency)

            Next I

            ' The script language is set before loading, and the template is compiled before its
            ' variables are assigned. The data is registered last.
            rpn.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            rpn.Load(rpName)
            rpn.Compile()
            ' These names must match variables defined in the .mrt template.
            rpn("Companyname") = myCompanyName
            rpn("CompanySname") = myCompanySName
            rpn("Companyaddr1") = myCompanyAddr1
            rpn("Companyaddr2") = myCompanyAddr2
            rpn("Companytel") = myCompanyTel
            rpn("Companyfax") = myCompanyFax
            rpn("Companyemail") = myCompanyMail
            rpn("Companytax") = myCompanyTax
            rpn("Companybranchcode") = myCompanyBranchcode
            rpn("Printname") = myUserName
            rpn.RegData(ds)

            ' The report shows or designs using the same flag that chose the permission check at
            ' the top.
            If mChkprintdata = "P" Then
                rpn.Show()
            Else
                rpn.Design()
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' The Finally block runs on every exit, including the early Exit Sub for an empty
            ' preview. So the cursor is always restored and the connection is always closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Function ParamName(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' The name always gets an "@" prefix. With OleDb's "?" placeholders the name is not used for
    ''' binding, so the order of calls decides which value fills which placeholder.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As Object)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@" & name
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub

    ''' <summary>
    ''' The find button reloads the list through ShowPayitem, using the current search text.
    ''' </summary>
    Private Sub BtnRoomcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFinddata.Click
        ShowPayitem(TxtDes.Text)
    End Sub

    ''' <summary>
    ''' Leaving the year box also reloads the list, so a changed year takes effect without pressing
    ''' find.
    ''' </summary>
    Private Sub TxtYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtYear.Leave
        ShowPayitem(TxtDes.Text)
    End Sub
    ''' <summary>
    ''' The edit form opens only when the user has permission "Y" and CheckForm returns False. The
    ''' form is shown before ShowCalccard loads the focused row's Docno into it.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles GridView.DoubleClick

        If GridView.RowCount = 0 Then Exit Sub
        If OpenPermission("Frm_calccardedit") = "Y" Then
            If Not CheckForm("Frm_calccardedit") Then
                Dim frm As New Frm_calccardedit
                frm.MdiParent = Frm_main
                frm.Show()
                frm.ShowCalccard(CType(Me.GridView.GetFocusedRowCellValue("Docno"), String))

            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler checks the row count of GridView and takes Docno from GridView's focused row,
    ''' not from GridViewDetail.
    ''' </summary>
    Private Sub GridViewDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles GridViewDetail.DoubleClick

        If GridView.RowCount = 0 Then Exit Sub
        If OpenPermission("Frm_calccardedit") = "Y" Then
            If Not CheckForm("Frm_calccardedit") Then
                Dim frm As New Frm_calccardedit
                frm.MdiParent = Frm_main
                frm.Show()
                frm.ShowCalccard(CType(Me.GridView.GetFocusedRowCellValue("Docno"), String))

            End If
        End If
    End Sub

    ''' <summary>
    ''' The delete toolbar button passes straight to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
End Class
