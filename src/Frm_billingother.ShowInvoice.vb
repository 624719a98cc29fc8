' Loads one billing document into the form's controls, by its document number, using whichever of
' three database providers myDatabasetype selects. One connection and the shared command object
' are opened, and four reads run on them in order: the billing head, a sum of insurance money for
' the head's card document, the accounting head posted from this form, and the billing detail rows
' bound to the grid. Each reader is closed before the next command runs. Later queries take their
' keys from text boxes that the head read has just filled, so the head must be read first. A
' number that is not found clears the form, and any exception is shown in a message box and ends
' the load.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    Public Sub ShowBilling(ByVal SeekCode As String)
        Dim myDS As DataSet
        Dim mySQL As String
        Dim myOleDbDataReader As OleDb.OleDbDataReader
        Dim mySqlDataReader As SqlClient.SqlDataReader
        Dim myMySqlDataReader As MySqlDataReader
        Dim mCode, mName, myRefdoc As String
        Dim mRecvinsures, mPayinsures As Decimal
        ' Escapes a value for a quoted SQL literal by doubling single quotes, and also doubling
        ' backslashes on provider 2. For example, A\B'C becomes A\\B''C there and A\B''C on the
        ' other providers.
        Dim SqlText = Function(value As String) As String
                          If myDatabasetype = 2 Then value = value.Replace("\", "\\")
                          Return value.Replace("'", "''")
                      End Function

        ' An empty number returns at once, leaving every control as it was.
        If SeekCode.Length = 0 Then Exit Sub
        ' The connection and command types must match, because the command is later bound to this
        ' connection: 0 uses OleDb, 1 SqlClient and 2 MySQL.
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

        mySQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            'Read billinghead
            mySQL = "Select * From  Billinghead Where Docno='" & SqlText(SeekCode) & "' "
            ' Only heads with Refdoctype 2 are found, so the combo index set from that column
            ' below is always 1.
            mySQL += " And Refdoctype = '2' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used, and HasRows is checked after Read because the
            ' head fields are copied from the current row.
            mySqldr.Read()

            mCode = "" : mName = "" : myRefdoc = ""

            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr("Docno")
                TxtDays.DateTime = mySqldr("Days")
                TxtTimes.Text = mySqldr("Times")
                LbChkRefdoctype.Text = mySqldr("Refdoctype")
                ' Stored codes start at 1 while combo indexes start at 0, so code 1 selects the
                ' first item. Taxtype and Saletype follow the same rule.
                ComboRefdoctype.SelectedIndex = mySqldr("Refdoctype") - 1
                TxtRefdoctrans.Text = mySqldr("Refdoctrans")
                TxtRoomcode.Text = mySqldr("Roomcode")
                TxtArcarddoc.Text = mySqldr("Arcarddoc")
                ' Payitem holds the year in characters 1-4 and the month in 6-7. The combo's items
                ' are two-digit months, so "05" is used as it is.
                ComboMonth.Text = Mid(mySqldr("Payitem"), 6, 2)
                TxtYear.Text = Mid(mySqldr("Payitem"), 1, 4)
                TxtDateline.DateTime = mySqldr("Dateline")
                TxtDoccode.Text = mySqldr("Doccode")
                TxtDoctitle.Text = mySqldr("Doctitle")
                TxtDocname.Text = mySqldr("Docname")
                TxtDocaddr1.Text = mySqldr("Docaddr1")
                TxtDocaddr2.Text = mySqldr("Docaddr2")
                TxtDoctel.Text = mySqldr("Doctel")
                TxtDocfax.Text = mySqldr("Docfax")
                TxtDocemail.Text = mySqldr("Docemail")
                TxtDocidcard.Text = mySqldr("Docidcard")
                TxtDocbranchcode.Text = mySqldr("Docbranchcode")
                ComboTaxtype.SelectedIndex = mySqldr("Taxtype") - 1
                TxtTaxrate.Value = mySqldr("Taxrate")
                TxtTaxdoc.Text = mySqldr("Taxdoc")
                TxtTotaltrade.Value = mySqldr("Totaltrade")
                TxtTotaltax.Value = mySqldr("Totaltax")
                ComboSaletype.SelectedIndex = mySqldr("Saletype") - 1
                TxtTotalamount.Value = mySqldr("Totalamount")
                TxtTotalreserve.Value = mySqldr("Totalreserve")
                TxtTotaldepositmoney.Value = mySqldr("Totaldepositmoney")
                TxtTotalinsure.Value = mySqldr("Totalinsure")
                TxtTotalreducepercent.Value = mySqldr("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr("Totalreducemoney")
                TxtTotalall.Value = mySqldr("Totalall")
                TxtComments.Text = mySqldr("Comments")
                ' Any status other than C is shown as a normal document. mStatus keeps C or N for
                ' the rest of the class.
                If mySqldr("Billingstatus") = "C" Then
                    If myLanguage = "TH" Then
                        LbStatus.Text = "เอกสารถูกยกเลิก"
                    Else
                        LbStatus.Text = "Cancel document"
                    End If
                    LbStatus.ForeColor = Color.Red
                    mStatus = "C"
                Else
                    If myLanguage = "TH" Then
                        LbStatus.Text = "เอกสารปกติ"
                    Else
                        LbStatus.Text = "Nomal document"
                    End If
                    LbStatus.ForeColor = Color.Blue
                    mStatus = "N"
                End If
                ' The reader must be closed before the shared command runs again on the same
                ' connection.
                mySqldr.Close()

                mRecvinsures = 0 : mPayinsures = 0
                'Read Insure
                mySQL = "Select Sum(Recvinsure) AS Recvinsures,Sum(Payinsure) AS Payinsures  "
                ' The key comes from the text box just filled from the head row, not from
                ' SeekCode.
                mySQL += " From Insuremoney Where Arcarddoc='" & SqlText(TxtArcarddoc.Text) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                ' An aggregate query returns one row even when nothing matches, but its sums are
                ' then null. The null checks leave both totals at 0, so the label shows 0.
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr("Recvinsures")) Then
                        mRecvinsures = mySqldr("Recvinsures")
                    End If
                    If Not IsDBNull(mySqldr("Payinsures")) Then
                        mPayinsures = mySqldr("Payinsures")
                    End If
                    ' The remaining insurance is what was received less what was paid out, so 5000
                    ' received and 2000 paid shows 3000.
                    LbRemaininsure.Text = mRecvinsures - mPayinsures
                End If
                mySqldr.Close()

                'Read Accdatahead
                mySQL = "Select * From Accdatahead "
                mySQL += " Where Refdoc='" & SqlText(TxtDocno.Text) & "' "
                ' Matching on the form's own Name restricts this to accounting heads posted from
                ' this form. When none exists, the book labels are blanked so values from an
                ' earlier document do not remain.
                mySQL += " And Frmsrc='" & SqlText(Name) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    LbBookcode.Text = mySqldr("Bookcode")
                    LbBookdes.Text = mySqldr("Bookdes")
                    LbBookname.Text = mySqldr("Bookname")
                    LbBookacc.Text = mySqldr("Bookacc")
                Else
                    LbBookcode.Text = "" : LbBookdes.Text = "" : LbBookname.Text = "" : LbBookacc.Text = ""
                End If
                mySqldr.Close()


                'Read Billingdetail
                mySQL = "Select * From  Billingdetail Where Docno='" & SqlText(SeekCode) & "' "
                mySQL += " Order by Items,Acccode "

                ' The adapter type follows the same provider choice as the connection, since its
                ' command runs on myConn.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)

                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                myDS = New DataSet

                ' Fill loads every detail row, sorted by Items then Acccode, into a new table that
                ' becomes the grid's data source.
                myAdapter.Fill(myDS, "Billingdetail")

                GridControl.DataSource = myDS.Tables("Billingdetail")
            Else
                ' When the head is missing, the fields are cleared and the searched number is put
                ' back in the document box.
                ClearText()
                TxtDocno.Text = SeekCode
            End If

            ' In the found branch the last reader is already closed, so this closes the head
            ' reader only on the not-found path.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' The message is mErrorMsg followed by the exception text. Controls filled before the
            ' failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try

    End Sub
End Class
