' Prints or designs the deposit-money document shown on the form, and looks up an occupied room
' together with its tenant's account card. PrintData and ShowRoomcode both pick an ADO.NET
' provider from myDatabasetype and reopen the shared myConn with myStrConn. They run parameterized
' queries through the shared command, adapter and reader fields, so each call replaces what the
' last one left there. PrintData loads the Depositmoney row for TxtDocno into a Stimulsoft report,
' sets company and amount-in-words variables, and then writes a log entry inside a transaction.
' Room lookups start when focus leaves TxtRoomcode or from the picker dialog.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When mChkprintdata is "P", the report is previewed; any other value opens the Stimulsoft
    ''' designer. Each mode is gated by its own permission flag, and the log entry records "P" for a
    ''' preview and "S" for design.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim Rs As DataSet
        Dim Sql, mParam As String

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. The connection and command
        ' created here are the ones handed to the log routine later.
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

        Dim report As New StiReport
        Dim mReportfile As String = ""
        ' Paytype "16" loads the receive template and "23" loads the pay template.
        If LbPaytype.Text = "16" Then
            mReportfile = myReportPath & "\Rep_depositmoneyreceive.mrt"
        ElseIf LbPaytype.Text = "23" Then
            mReportfile = myReportPath & "\Rep_depositmoneypay.mrt"
        End If

        Sql = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn

                ' A connection's ConnectionString cannot be changed while it is open, so an open
                ' one is closed before being reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            mParam = "@Docno"
            ' OleDb uses positional "?" placeholders. The parameter name added below is therefore
            ' ignored there and only its position counts.
            If myDatabasetype = 0 Then mParam = "?"
            Sql = "Select * From Depositmoney Where Docno=" & mParam & " "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Rs = New DataSet
            myAdapter.Fill(Rs, "Depositmoney")
            ' Only preview mode stops on an empty result. Design mode goes on and opens the
            ' designer with an empty Depositmoney table.
            If mChkprintdata = "P" Then
                If Rs.Tables("Depositmoney").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The script language is set before Load, and the template is compiled before the
            ' variables are assigned through the report indexer.
            report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            report.Load(mReportfile)
            report.Compile()
            report("Companyname") = myCompanyName
            report("CompanySname") = myCompanySName
            report("Companyaddr1") = myCompanyAddr1
            report("Companyaddr2") = myCompanyAddr2
            report("Companytel") = myCompanyTel
            report("Companyfax") = myCompanyFax
            report("Companyemail") = myCompanyMail
            report("Companytax") = myCompanyTax
            report("Printname") = myUserName

            ' The amount in words follows the language: ThaiBaht for "TH", otherwise EngBaht with
            ' the main and sub currency names. Paytype "16" spells TxtRecvdeposit, and any other
            ' paytype spells TxtPaydeposit.
            If LbPaytype.Text = "16" Then
                If myLanguage = "TH" Then
                    report("Thaibaht") = ThaiBaht(TxtRecvdeposit.Value)
                Else
                    report("Engbaht") = EngBaht(TxtRecvdeposit.Value, myMaincurrency, mySubcurrency)
                End If
            Else
                If myLanguage = "TH" Then
                    report("Thaibaht") = ThaiBaht(TxtPaydeposit.Value)
                Else
                    report("Engbaht") = EngBaht(TxtPaydeposit.Value, myMaincurrency, mySubcurrency)
                End If
            End If

            ' RegData exposes the DataSet to the template under the table name Depositmoney, the
            ' name given in Fill.
            report.RegData(Rs)

            If mChkprintdata = "P" Then
                report.Show()
            Else
                report.Design()
            End If

            ' The log write runs in a ReadCommitted transaction on the same connection after the
            ' viewer or designer returns. Each SaveLog routine receives the connection, command
            ' and transaction for its provider.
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
            ' Failures from the query, the template load or the log write all end here. Finally
            ' restores the cursor and closes the connection on every path, including the early
            ' exit.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        ' A blank or whitespace-only code skips the lookup. Otherwise the untrimmed text is passed
        ' on as a room code.
        If Trim(TxtRoomcode.Text).Length > 0 Then
            ShowRoomcode(TxtRoomcode.Text, "Room")
        End If
    End Sub

    Private Sub BtnRoomcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRoomcode.Click
        ' "OCC" is handed to the picker through the shared myFormParameterStrB. After the modal
        ' dialog closes, the chosen code is read back from myFormParameterStrA, and a blank value
        ' leaves the form unchanged.
        Dim f As New Frm_seekroomcode
        f.Location = New System.Drawing.Point(myScreenX, myScreenY)
        f.TxtForm.Text = Me.Text
        myFormParameterStrB = "OCC"
        f.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRoomcode(myFormParameterStrA, "Room")
        End If
    End Sub

    ''' <summary>
    ''' Finds an occupied room by Roomcode when mType is "Room", otherwise by Arcarddoc. It then
    ''' fills the tenant fields from a Cardstatus 'N' account card for that room. mChkLoop is False
    ''' during the lookup and becomes True only if the lookup ends without an exception.
    ''' </summary>
    Private Sub ShowRoomcode(ByVal SeekDoc As String, ByVal mType As String)
        Dim Rs As DataSet
        Dim Sql, mParam As String
        Dim dr As OleDb.OleDbDataReader
        Dim drsql As SqlClient.SqlDataReader
        Dim drmy As MySql.Data.MySqlClient.MySqlDataReader

        ' An empty SeekDoc returns at once, before mChkLoop is reset, so the flag keeps its
        ' earlier value.
        If SeekDoc.Length = 0 Then Exit Sub

        mChkLoop = False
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

        Sql = ""

        Try
            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            mParam = "@SeekDoc"
            If myDatabasetype = 0 Then mParam = "?"

            ' Only rooms with Roomstatus 'OCC' can match, so a vacant room's code follows the
            ' no-match branch.
            Sql = "Select * From Roomcode "
            Sql += " Where Roomstatus='OCC' "
            If mType = "Room" Then
                Sql += " And Roomcode=" & mParam & " "
            Else
                Sql += " And Arcarddoc=" & mParam & " "
            End If
            Sql += " Order by Roomcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekDoc", SeekDoc)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row. If several rooms match, only the first in Roomcode
            ' order is used.
            mySqldr.Read()

            ' The tenant fields are cleared first, so an earlier room's tenant does not stay.
            TxtArcarddoc.Text = ""
            TxtDoccode.Text = ""
            TxtDoctitle.Text = ""
            TxtDocname.Text = ""
            TxtDocaddr1.Text = ""
            TxtDocaddr2.Text = ""
            TxtDoctel.Text = ""
            TxtDocemail.Text = ""
            TxtDocidcard.Text = ""
            TxtDocbranchcode.Text = ""
            If mySqldr.HasRows = True Then
                ' The typed text is replaced with the Roomcode stored in the matched row.
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                ' A room with an empty Refdoc shows its code with empty tenant fields.
                If mySqldr.Item("Refdoc") <> "" Then
                    ' The first reader is closed before myCmd runs the second query on the same
                    ' connection, because an open reader would block the next ExecuteReader.
                    mySqldr.Close()
                    Sql = "Select * From Arcardhead "
                    ' Only account cards with Cardstatus 'N' fill the tenant details. If no card
                    ' matches, the tenant fields stay empty.
                    Sql += " Where Cardstatus='N' "
                    Sql += " And Roomcode=" & mParam & " "
                    Sql += " Order by Roomcode "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Parameters.Clear()
                        ' The parameters are cleared and rebound to SeekDoc, which is now compared
                        ' with Arcardhead.Roomcode.
                        .Parameters.AddWithValue("@SeekDoc", SeekDoc)
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        ' Only the first matching card in Roomcode order supplies the tenant
                        ' details.
                        TxtRoomcode.Text = mySqldr.Item("Roomcode")
                        TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                        TxtDoccode.Text = mySqldr.Item("Doccode")
                        TxtDoctitle.Text = mySqldr.Item("Doctitle")
                        TxtDocname.Text = mySqldr.Item("Docname")
                        TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                        TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                        TxtDoctel.Text = mySqldr.Item("Doctel")
                        TxtDocemail.Text = mySqldr.Item("Docemail")
                        TxtDocidcard.Text = mySqldr.Item("Docidcard")
                        TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                    End If
                End If
            Else
                ' When no occupied room matches, the typed code is kept.
                TxtRoomcode.Text = SeekDoc
            End If
            mySqldr.Close()
            myConn.Close()

            ' The flag is set only after both readers and the connection have closed normally.
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' An exception leaves the tenant fields as far as they were filled and mChkLoop False.
            myConn.Close()
        End Try

    End Sub

    Private Sub TxtArcarddoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcarddoc.Leave
        ' A non-blank card document on leaving the box starts the lookup in "Card" mode.
        If Trim(TxtArcarddoc.Text).Length > 0 Then
            ShowArcard(TxtArcarddoc.Text, "Card")
        End If
    End Sub

End Class
