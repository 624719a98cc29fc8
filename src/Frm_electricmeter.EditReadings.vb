' Saves edits to one month's electric meter readings, keyed by a Payitem built from the year box
' and the first two characters of the month box. EditData checks the form and grid and asks the
' user to confirm. Inside one ReadCommitted transaction it then confirms that the head row exists,
' updates it, deletes the month's detail and card rows, and re-inserts each grid row that passes
' the reading checks. Every statement runs through the shared myCmd, myConn and myTr fields.
' AddMeterParam appends parameters to myCmd and returns the placeholder text, so parameters must
' be added in the order they appear in the SQL, and the list is cleared before each statement. A
' log entry is written in the same transaction before the commit, and any exception rolls
' everything back.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        If mCanedit = "N" Then
            Exit Sub
        End If

        ' Mid returns an empty string when no month text is present, so an empty result means no
        ' month was chosen.
        If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TxtYear.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim mI As Integer = 0
        Dim mJ As Integer = 0

        ' GetFocusedRowCellValue reads whichever row has focus, so MoveFirst and MoveNext drive
        ' this loop. It counts blank Arcarddoc values from the top and resets to 0 at the first
        ' non-blank one. Rows "", "" give 2 and a warning, while rows "", "", "A1" give 0.
        GridView.MoveFirst()

        For mJ = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Arcarddoc") = "" Then
                mI = mI + 1
            Else
                mI = 0
                Exit For
            End If
            GridView.MoveNext()
        Next mJ

        ' Focus is returned to the first row so that later grid reads start from the top.
        GridView.MoveFirst()

        If mI > 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty grid leaves mI at 0 in the loop above, so this check is needed to catch it.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The value 0 selects OleDb, 1 selects SqlClient and 2 selects MySql. Each later command
        ' and reader uses the objects created here.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim mSQL As String = ""
        Dim mPayitem As String = TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)

        Try
            With myConn
                ' myConn is a shared field and may still be open from an earlier call, so it is
                ' closed before the connection string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every later command sets Transaction to myTr, because SqlClient refuses to run
            ' commands on a connection with a pending transaction unless that transaction is
            ' assigned.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myCmd.Parameters.Clear()
            mSQL = "Select * From Electricmeterhead Where Payitem=" & AddMeterParam("Payitem", mPayitem) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' Exit Sub here still runs the Finally block, which closes the connection. Nothing has
            ' been written at this point, so the open transaction leaves no changes.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            ' The reader must be closed before the next command runs on the same connection.
            mySqldr.Close()

            myCmd.Parameters.Clear()
            mSQL = "Update  Electricmeterhead Set "
            ' Days is inserted as quoted text from CheckDate and not as a parameter, so it adds no
            ' placeholder to the positional OleDb order.
            mSQL = mSQL & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSQL = mSQL & "Personcode=" & AddMeterParam("Personcode", TxtPersoncode.Text) & ","
            mSQL = mSQL & "Persontitle=" & AddMeterParam("Persontitle", TxtPersontitle.Text) & ","
            mSQL = mSQL & "Personname=" & AddMeterParam("Personname", TxtPersonname.Text) & ","
            mSQL = mSQL & "Comments=" & AddMeterParam("Comments", TxtComments.Text) & ","
            ' User code and name follow Comments, and the Payitem parameter of the Where comes last.
            mSQL = mSQL & "Usercode=" & AddMeterParam("Usercode", myUserCode) & ","
            mSQL = mSQL & "Username=" & AddMeterParam("Username", myUserName) & " "
            mSQL = mSQL & " Where Payitem=" & AddMeterParam("Payitem", mPayitem) & "  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            ' The month's detail lines and card lines are deleted and then rebuilt from the grid.
            ' A row with a room code and a reading that fails the checks below stops the edit, and
            ' the whole transaction is rolled back.
            mSQL = "Delete From Electricmeterdetail "
            mSQL = mSQL & "Where Payitem=" & AddMeterParam("Payitem", mPayitem) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            mSQL = "Delete From Arcardelectric "
            mSQL = mSQL & "Where Payitem=" & AddMeterParam("Payitem", mPayitem) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' The per-row pass flag is set to "Y" by the checks below and reset to "N" after each
            ' row.
            Dim mChkdata As String = "N"

            GridView.MoveFirst()

            For mI = 0 To GridView.RowCount - 1
                ' Rows with a blank room code are neither checked nor inserted, and the throw
                ' below also requires a room code.
                If Trim(GridView.GetFocusedRowCellValue("Roomcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Electrictype") = "2" Then
                        ' When the old reading is mMaxmeter or more, the row passes on a positive
                        ' charge and unit count alone, with no old-versus-new comparison.
                        If GridView.GetFocusedRowCellValue("OldElectricmeter") >= mMaxmeter Then
                            If GridView.GetFocusedRowCellValue("Electricmoney") > 0 And GridView.GetFocusedRowCellValue("Electricmeterunit") > 0 Then
                                mChkdata = "Y"
                            End If
                        Else
                            ' Below mMaxmeter, a type "2" row also needs the new reading to be no
                            ' lower than the old one, besides a positive charge and unit count.
                            If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
                                If GridView.GetFocusedRowCellValue("Electricmoney") > 0 And GridView.GetFocusedRowCellValue("Electricmeterunit") > 0 Then
                                    mChkdata = "Y"
                                End If
                            End If
                        End If
                    Else
                        ' At or above mMaxmeter, both readings must be non-negative. The row then
                        ' passes if the new reading is at least the old one, or if the new reading
                        ' is lower and both the charge and the unit count are positive.
                        If GridView.GetFocusedRowCellValue("OldElectricmeter") >= mMaxmeter Then
                            If GridView.GetFocusedRowCellValue("OldElectricmeter") >= 0 And GridView.GetFocusedRowCellValue("Electricmeter") >= 0 Then
                                If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
                                    mChkdata = "Y"
                                Else
                                    If GridView.GetFocusedRowCellValue("Electricmoney") > 0 And GridView.GetFocusedRowCellValue("Electricmeterunit") > 0 Then
                                        mChkdata = "Y"
                                    End If
                                End If
                            End If
                        Else
                            ' Below mMaxmeter, the new reading must be at least the old one and
                            ' strictly above 0, so a new reading of 0 never passes here.
                            If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
                                If GridView.GetFocusedRowCellValue("OldElectricmeter") >= 0 And GridView.GetFocusedRowCellValue("Electricmeter") > 0 Then
                                    If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
                                        mChkdata = "Y"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' A failing row is skipped silently when its new reading is 0, and otherwise it
                ' throws. For example, old 120 and new 100, with 120 below mMaxmeter, throws with
                ' the room code as the message. The Catch then shows that message and rolls back
                ' the head update and both deletes.
                If mChkdata = "N" And Trim(GridView.GetFocusedRowCellValue("Roomcode")).Length > 0 And GridView.GetFocusedRowCellValue("Electricmeter") <> 0 Then
                    Throw New Exception(CStr(GridView.GetFocusedRowCellValue("Roomcode")))
                End If

                If mChkdata = "Y" Then
                    myCmd.Parameters.Clear()
                    ' The detail row stores the grid's old and new readings, units, rate and
                    ' charge under the current Payitem.
                    mSQL = "Insert Into Electricmeterdetail(Payitem,Roomcode,Arcarddoc,OldElectricmeter,Electricmeter,Electricmeterunit,"
                    mSQL = mSQL & " Electricrate,Electricmoney )"
                    mSQL = mSQL & " Values (" & AddMeterParam("Payitem", mPayitem) & " ,"
                    mSQL = mSQL & "" & AddMeterParam("Roomcode", GridView.GetFocusedRowCellValue("Roomcode")) & ","
                    mSQL = mSQL & "" & AddMeterParam("Arcarddoc", GridView.GetFocusedRowCellValue("Arcarddoc")) & ","
                    mSQL = mSQL & "" & AddMeterParam("OldElectricmeter", GridView.GetFocusedRowCellValue("OldElectricmeter")) & ","
                    mSQL = mSQL & "" & AddMeterParam("Electricmeter", GridView.GetFocusedRowCellValue("Electricmeter")) & ","
                    mSQL = mSQL & "" & AddMeterParam("Electricmeterunit", GridView.GetFocusedRowCellValue("Electricmeterunit")) & ","
                    If GridView.GetFocusedRowCellValue("Electrictype") = "2" Then
                        ' A type "2" row writes a literal 0 rate and adds no parameter, so the
                        ' placeholder count still matches the parameters added.
                        mSQL = mSQL & "0,"
                    Else
                        mSQL = mSQL & "" & AddMeterParam("Electricrate", GridView.GetFocusedRowCellValue("Electricrate")) & ","
                    End If
                    mSQL = mSQL & "" & AddMeterParam("Electricmoney", GridView.GetFocusedRowCellValue("Electricmoney")) & " )"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    Dim mItems As Integer = 0


                    myCmd.Parameters.Clear()
                    ' The next Items number for this card and room is the existing maximum plus
                    ' one, so existing 0 and 1 give 2. The earlier delete removed only this
                    ' Payitem's rows, so numbering continues after rows left by other months.
                    mSQL = "Select Max(Items) As Itemsmax From Arcardelectric Where Arcarddoc=" & AddMeterParam("Arcarddoc", GridView.GetFocusedRowCellValue("Arcarddoc")) & " "
                    mSQL = mSQL & " And Roomcode=" & AddMeterParam("Roomcode", GridView.GetFocusedRowCellValue("Roomcode")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        ' Max over no rows yields one row holding NULL, which leaves mItems at 0
                        ' for the first line of a card and room.
                        If Not IsDBNull(mySqldr.Item("Itemsmax")) Then
                            mItems = mySqldr.Item("Itemsmax") + 1
                        End If
                    End If

                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    mSQL = "Insert Into Arcardelectric(Arcarddoc,Items,Roomcode,Payitem,Electricbeginno,Electricendno,Electricunit,Electricrate,Electricmoney)"
                    mSQL = mSQL & " Values (" & AddMeterParam("Arcarddoc", GridView.GetFocusedRowCellValue("Arcarddoc")) & " ,"
                    ' mItems is written as an integer literal and adds no parameter.
                    mSQL = mSQL & "" & mItems & ","
                    mSQL = mSQL & "" & AddMeterParam("Roomcode", GridView.GetFocusedRowCellValue("Roomcode")) & ","
                    mSQL = mSQL & "" & AddMeterParam("Payitem", mPayitem) & ","
                    ' The old and new readings become Electricbeginno and Electricendno on the
                    ' card line.
                    mSQL = mSQL & "" & AddMeterParam("Electricbeginno", GridView.GetFocusedRowCellValue("OldElectricmeter")) & ","
                    mSQL = mSQL & "" & AddMeterParam("Electricendno", GridView.GetFocusedRowCellValue("Electricmeter")) & ","
                    mSQL = mSQL & "" & AddMeterParam("Electricunit", GridView.GetFocusedRowCellValue("Electricmeterunit")) & ","
                    If GridView.GetFocusedRowCellValue("Electrictype") = "2" Then
                        mSQL = mSQL & "0,"
                    Else
                        mSQL = mSQL & "" & AddMeterParam("Electricrate", GridView.GetFocusedRowCellValue("Electricrate")) & ","
                    End If
                    mSQL = mSQL & "" & AddMeterParam("Electricmoney", GridView.GetFocusedRowCellValue("Electricmoney")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

                ' The flag is reset here so that a pass on one row cannot carry over to the next.
                mChkdata = "N"

                GridView.MoveNext()
            Next mI

            myCmd.Parameters.Clear()

            GridView.MoveFirst()

            ' The log goes through the same connection, command and transaction with mode "E", so
            ' a failure while logging also rolls back the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "E", "", myConn, myCmd, myTr)
            End Select

            ' The commit happens only after every row and the log entry succeed.
            myTr.Commit()
            myConn.Close()

            ' When myClearText is "Y", the form fields are cleared after a successful save.
            If myClearText = "Y" Then
                Call ClearText()
            End If

            ' mChkrundoc is set to "N" only on the success path.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failing rollback is swallowed so that the first error's message stands, for
            ' example when the error came before BeginTransaction.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The Finally block runs on every exit, including the early Exit Sub after the
            ' not-found message, so the title is always reset and the connection closed.
            Me.Text = SetMode(mFormtext, "Edit")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The parameter is created from myCmd so its type matches the provider in use, and Nothing is
    ''' stored as DBNull. OleDb binds parameters by position and gets "?", while SqlClient and MySql
    ''' bind by name and get "@" plus the name.
    ''' </summary>
    Private Function AddMeterParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As IDbDataParameter = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = If(mValue Is Nothing, CObj(DBNull.Value), mValue)
        myCmd.Parameters.Add(mParam)
        Return If(myDatabasetype = 0, "?", "@" & mName)
    End Function

End Class
