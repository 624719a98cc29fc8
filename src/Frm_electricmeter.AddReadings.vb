' Saves one month's electric meter readings from the grid as a header row plus detail rows, all in
' a single database transaction. AddData checks the month, year and grid first, asks for
' confirmation, then opens a connection for the provider chosen by myDatabasetype. It rejects a
' period key that already has a header. Otherwise it inserts the header, then for each qualifying
' grid row writes an Electricmeterdetail row and a numbered Arcardelectric row. It finishes by
' writing a log entry and committing. Rows are read through the grid's focused row, so the
' MoveFirst/MoveNext calls decide which row each read sees.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

 Private Sub AddData()
  Dim I As Integer
  Dim Mystr As String
  Dim K As Integer
  Dim J As Integer
  Dim Chkrundoc As String
  Dim ItemNo As Integer
  ' For OleDb (type 0) every placeholder is a positional "?", so parameters must be added in the
  ' same order as the placeholders appear in the SQL text; the other providers match parameters by
  ' name.
  Dim ParamMark As Func(Of String, String) = Function(pName As String) If(myDatabasetype = 0, "?", "@" & pName)

  ' Exits silently when adding is not allowed.
  If mCanadd = "N" Then Exit Sub

  ' Mid returns an empty string when ComboMonth has no text, so this catches a missing month.
  If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
   MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
   Exit Sub
  End If

  If TxtYear.Text.Length = 0 Then
   MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
   Exit Sub
  End If

  'Check Data
  I = 0
  GridView.MoveFirst()
  For K = 0 To GridView.RowCount - 1
   If GridView.GetFocusedRowCellValue("Arcarddoc") = "" Then
    I = I + 1
   Else
    I = 0
    Exit For
   End If
   GridView.MoveNext()
  Next
  GridView.MoveFirst()

  If I > 0 Then
   MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
   Exit Sub
  End If

  If GridView.RowCount = 0 Then
   MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
   Exit Sub
  End If

  If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

		' Any value other than 0, 1 or 2 leaves myConn and myCmd as they were before this call.
		Select Case myDatabasetype

			Case 0
				myConn = New OleDb.OleDbConnection
				myCmd = New OleDb.OleDbCommand

			Case 1
				myConn = New SqlClient.SqlConnection
				myCmd = New SqlClient.SqlCommand

			Case 2
				myConn = New MySqlConnection
				myCmd = New MySqlCommand

		End Select

		Mystr = ""

		Try

			With myConn
				' An open connection is closed first so its connection string can be replaced.
				If .State = ConnectionState.Open Then .Close()
				.ConnectionString = myStrConn
				.Open()
				' The header, all detail rows and the log entry share this transaction; nothing is
				' kept unless Commit is reached.
				myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
			End With

			'Check Data 
			Mystr = "Select * From Electricmeterhead Where Payitem=" & ParamMark("Payitem") & " "

			With myCmd
				.CommandType = CommandType.Text
				.CommandText = Mystr
				.Connection = myConn
				.Transaction = myTr
				.Parameters.Clear()
				' The period key is the year text, a hyphen and the first two characters of the
				' month text; the same expression is rebuilt wherever Payitem is needed.
				.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
				mySqldr = .ExecuteReader
			End With
			' Any row with this Payitem counts as a duplicate. The early exit closes the
			' connection without committing, so nothing is written.
			mySqldr.Read()
			If mySqldr.HasRows = True Then
				MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				mySqldr.Close()
				myConn.Close()
				Exit Sub
			End If
			mySqldr.Close()

			Mystr = "Insert Into Electricmeterhead(Payitem,Days,Personcode,Persontitle,Personname,Comments,Usercode,Username)"
			Mystr = Mystr & " Values (" & ParamMark("Payitem") & ","
			' The date is put into the SQL text rather than passed as a parameter, so it takes no
			' positional slot.
			Mystr = Mystr & "'" & CheckDate(TxtDays.DateTime) & "',"
			Mystr = Mystr & ParamMark("Personcode") & ","
			Mystr = Mystr & ParamMark("Persontitle") & ","
			Mystr = Mystr & ParamMark("Personname") & ","
			Mystr = Mystr & ParamMark("Comments") & ","
			Mystr = Mystr & ParamMark("Usercode") & ","
			Mystr = Mystr & ParamMark("Username") & ")"

			With myCmd
				.CommandType = CommandType.Text
				.CommandText = Mystr
				.Connection = myConn
				.Transaction = myTr
				.Parameters.Clear()
				.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
				.Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)
				.Parameters.AddWithValue("@Persontitle", TxtPersontitle.Text)
				.Parameters.AddWithValue("@Personname", TxtPersonname.Text)
				.Parameters.AddWithValue("@Comments", TxtComments.Text)
				.Parameters.AddWithValue("@Usercode", Convert.ToString(myUserCode))
				.Parameters.AddWithValue("@Username", Convert.ToString(myUserName))
				.ExecuteNonQuery()
			End With

			' Chkrundoc decides per row whether that row is saved; it is reset after each row so
			' one row's result does not carry into the next.
			Chkrundoc = "N"
			GridView.MoveFirst()
			For J = 0 To GridView.RowCount - 1
				' A row with a blank Roomcode keeps Chkrundoc at "N" and is never saved.
				If Trim(GridView.GetFocusedRowCellValue("Roomcode")).Length > 0 Then
					' For type "2", a row is saved only when both charge and units are above zero.
					' If the old reading is mMaxmeter or more, the new reading may be below it.
					' Otherwise the new reading must be at least the old one.
					If GridView.GetFocusedRowCellValue("Electrictype") = "2" Then

						' Example with old 100, new 120, charge 50 and units 20, old below
						' mMaxmeter: the ElseIf holds and the row is saved; with new 90 it is
						' skipped.
						If GridView.GetFocusedRowCellValue("OldElectricmeter") >= mMaxmeter Then
							If GridView.GetFocusedRowCellValue("Electricmoney") > 0 And GridView.GetFocusedRowCellValue("Electricmeterunit") > 0 Then Chkrundoc = "Y"
						ElseIf GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
							If GridView.GetFocusedRowCellValue("Electricmoney") > 0 And GridView.GetFocusedRowCellValue("Electricmeterunit") > 0 Then Chkrundoc = "Y"
						End If

					Else

						' For other types at or above mMaxmeter, a row with both readings
						' non-negative is saved when new is not below old, or else when the charge
						' and units test passes.
						If GridView.GetFocusedRowCellValue("OldElectricmeter") >= mMaxmeter Then
							If GridView.GetFocusedRowCellValue("OldElectricmeter") >= 0 And GridView.GetFocusedRowCellValue("Electricmeter") >= 0 Then
								If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
									Chkrundoc = "Y"
								ElseIf (GridView.GetFocusedRowCellValue("Electricmoney") > 0 And GridView.GetFocusedRowCellValue("Electricmeterunit")) > 0 Then
									Chkrundoc = "Y"
								End If
							End If
						Else
							' For other types below mMaxmeter, a row is saved when the new reading is
							' above zero and not below the old one. The charge is not checked.
							If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
								If GridView.GetFocusedRowCellValue("OldElectricmeter") >= 0 And GridView.GetFocusedRowCellValue("Electricmeter") > 0 Then
									If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
										Chkrundoc = "Y"
									End If
								End If
							End If
						End If

					End If
				End If

				If Chkrundoc = "Y" Then

					' Each saved row first gets a detail line under the period's header.
					Mystr = "Insert Into Electricmeterdetail(Payitem,Roomcode,Arcarddoc,OldElectricmeter,Electricmeter,Electricmeterunit,"
					Mystr = Mystr & " Electricrate,Electricmoney )"
					Mystr = Mystr & " Values (" & ParamMark("Payitem") & " ,"
					Mystr = Mystr & ParamMark("Roomcode") & ","
					Mystr = Mystr & ParamMark("Arcarddoc") & ","
					Mystr = Mystr & ParamMark("OldElectricmeter") & ","
					Mystr = Mystr & ParamMark("Electricmeter") & ","
					Mystr = Mystr & ParamMark("Electricmeterunit") & ","

					' For type "2" the rate is written as a literal 0 and no rate parameter is
					' added, which keeps positional placeholders and parameters aligned.
					If GridView.GetFocusedRowCellValue("Electrictype") = "2" Then
						Mystr = Mystr & "0,"
					Else
						Mystr = Mystr & ParamMark("Electricrate") & ","
					End If
					Mystr = Mystr & ParamMark("Electricmoney") & " )"

					With myCmd
						.CommandType = CommandType.Text
						.CommandText = Mystr
						.Connection = myConn
						.Transaction = myTr
						.Parameters.Clear()
						.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
						.Parameters.AddWithValue("@Roomcode", Convert.ToString(GridView.GetFocusedRowCellValue("Roomcode")))
						.Parameters.AddWithValue("@Arcarddoc", Convert.ToString(GridView.GetFocusedRowCellValue("Arcarddoc")))
						.Parameters.AddWithValue("@OldElectricmeter", GridView.GetFocusedRowCellValue("OldElectricmeter"))
						.Parameters.AddWithValue("@Electricmeter", GridView.GetFocusedRowCellValue("Electricmeter"))
						.Parameters.AddWithValue("@Electricmeterunit", GridView.GetFocusedRowCellValue("Electricmeterunit"))
						If GridView.GetFocusedRowCellValue("Electrictype") <> "2" Then
							.Parameters.AddWithValue("@Electricrate", GridView.GetFocusedRowCellValue("Electricrate"))
						End If
						.Parameters.AddWithValue("@Electricmoney", GridView.GetFocusedRowCellValue("Electricmoney"))
						.ExecuteNonQuery()
					End With

					' ItemNo stays 0 when the card has no earlier electric items for this room or
					' Max returns NULL; otherwise it is the highest existing number plus one, so a
					' maximum of 3 gives 4.
					ItemNo = 0

					'Max Items

					Mystr = "Select Max(Items) As Itemsmax From Arcardelectric Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
					Mystr = Mystr & " And Roomcode=" & ParamMark("Roomcode") & " "
					With myCmd
						.CommandType = CommandType.Text
						.CommandText = Mystr
						.Connection = myConn
						.Transaction = myTr
						.Parameters.Clear()
						.Parameters.AddWithValue("@Arcarddoc", Convert.ToString(GridView.GetFocusedRowCellValue("Arcarddoc")))
						.Parameters.AddWithValue("@Roomcode", Convert.ToString(GridView.GetFocusedRowCellValue("Roomcode")))
						mySqldr = .ExecuteReader
					End With
					mySqldr.Read()
					If mySqldr.HasRows = True Then
						If IsDBNull(mySqldr.Item("Itemsmax")) = False Then ItemNo = mySqldr.Item("Itemsmax") + 1
					End If
					mySqldr.Close()

					Mystr = "Insert Into Arcardelectric(Arcarddoc,Items,Roomcode,Payitem,Electricbeginno,Electricendno,Electricunit,Electricrate,Electricmoney)"
					Mystr = Mystr & " Values (" & ParamMark("Arcarddoc") & " ,"
					' The item number is a literal, not a placeholder, so it does not shift the
					' parameter order.
					Mystr = Mystr & "" & ItemNo & ","
					Mystr = Mystr & ParamMark("Roomcode") & ","
					Mystr = Mystr & ParamMark("Payitem") & ","
					Mystr = Mystr & ParamMark("OldElectricmeter") & ","
					Mystr = Mystr & ParamMark("Electricmeter") & ","
					Mystr = Mystr & ParamMark("Electricmeterunit") & ","
					' Same type "2" rule as the detail insert: literal zero rate and no rate
					' parameter.
					If GridView.GetFocusedRowCellValue("Electrictype") = "2" Then
						Mystr = Mystr & "0,"
					Else
						Mystr = Mystr & ParamMark("Electricrate") & ","
					End If
					Mystr = Mystr & ParamMark("Electricmoney") & ")"

					With myCmd
						.CommandType = CommandType.Text
						.CommandText = Mystr
						.Connection = myConn
						.Transaction = myTr
						.Parameters.Clear()
						.Parameters.AddWithValue("@Arcarddoc", Convert.ToString(GridView.GetFocusedRowCellValue("Arcarddoc")))
						.Parameters.AddWithValue("@Roomcode", Convert.ToString(GridView.GetFocusedRowCellValue("Roomcode")))
						.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
						.Parameters.AddWithValue("@OldElectricmeter", GridView.GetFocusedRowCellValue("OldElectricmeter"))
						.Parameters.AddWithValue("@Electricmeter", GridView.GetFocusedRowCellValue("Electricmeter"))
						.Parameters.AddWithValue("@Electricmeterunit", GridView.GetFocusedRowCellValue("Electricmeterunit"))
						If GridView.GetFocusedRowCellValue("Electrictype") <> "2" Then
							.Parameters.AddWithValue("@Electricrate", GridView.GetFocusedRowCellValue("Electricrate"))
						End If
						.Parameters.AddWithValue("@Electricmoney", GridView.GetFocusedRowCellValue("Electricmoney"))
						.ExecuteNonQuery()
					End With

				End If

				Chkrundoc = "N"
				GridView.MoveNext()
			Next
			' Returns focus to the first row once the loop has walked every row.
			GridView.MoveFirst()

			' Clears the last row's parameters before the command is handed to the logging
			' routine.
			myCmd.Parameters.Clear()

			' The log entry is written with action "A" on the same connection and transaction, so
			' it commits or rolls back along with the data.
			Select Case myDatabasetype
				Case 0
					SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
				Case 1
					SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
				Case 2
					SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
			End Select

			myTr.Commit()
			myConn.Close()
			GridView.MoveFirst()

			' Form fields are cleared only when myClearText is "Y".
			If myClearText = "Y" Then ClearText()
			mChkrundoc = "N"

   Catch ex As Exception
    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try
                    ' The rollback has its own Try so a failure there, such as when the
                    ' transaction was never started, does not escape the handler.
                    myTr.Rollback()
                Catch
                End Try
  Finally
   ' This runs on every exit, including the duplicate exit, so the form always returns to add
   ' mode.
   Me.Text = SetMode(mFormtext, "Add")
   myConn.Close()
  End Try
 End Sub

End Class
