' Loads one billing document into the form by its document number, or prepares a blank new
' document when none is found. It picks the OleDb, SQL Server or MySQL provider from
' myDatabasetype and reuses the shared connection, command and reader fields for a chain of
' queries. When the header is found, it fills the header fields, then totals the insure, reserve
' and deposit movements for the document's Arcarddoc. It then reads the linked accounting header
' and binds the detail lines to the grid. Each reader must be closed before the next query runs on
' the same connection, so every step closes mySqldr first.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    Public Sub ShowBilling(ByVal SeekCode As String)
        ' An empty code leaves the form untouched, with no database work.
        If SeekCode.Length = 0 Then Exit Sub
        ' Values 0, 1 and 2 select the OleDb, SqlClient and MySql objects; any other value leaves
        ' myConn and myCmd as they were.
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
        Dim mySql As String = ""
        Dim myDataset As DataSet
        Try
            With myConn
                ' A connection left open by an earlier call is closed first, because ADO.NET
                ' allows ConnectionString to change only on a closed connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Quotes in the code are doubled before it goes into the literal, and only headers
            ' whose Refdoctype is '1' can match.
            mySql = "Select * From  Billinghead Where Docno='" & Replace(SeekCode, "'", "''") & "' "
            mySql &= " And Refdoctype = '1' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first matching header is shown, and HasRows then
            ' decides between edit and new mode.
            mySqldr.Read()
            Dim myCntype As String = "", myNotecntype As String = "", myBackcntype As String = ""
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                LbChkRefdoctype.Text = mySqldr.Item("Refdoctype")
                ' Refdoctype is stored 1-based and the combo is 0-based, so a stored 1 selects
                ' index 0.
                ComboRefdoctype.SelectedIndex = mySqldr.Item("Refdoctype") - 1
                TxtRefdoctrans.Text = mySqldr.Item("Refdoctrans")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                ' Payitem is read as four year characters, a separator, then two month characters:
                ' Mid from 6 for 2 gives the month and Mid from 1 for 4 gives the year.
                ComboMonth.Text = Mid(mySqldr.Item("Payitem"), 6, 2)
                TxtYear.Text = Mid(mySqldr.Item("Payitem"), 1, 4)
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' Taxtype and Saletype follow the same 1-based to 0-based shift as Refdoctype.
                ComboTaxtype.SelectedIndex = mySqldr.Item("Taxtype") - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtTaxdoc.Text = mySqldr.Item("Taxdoc")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                ComboSaletype.SelectedIndex = mySqldr.Item("Saletype") - 1
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotalreserve.Value = mySqldr.Item("Totalreserve")
                TxtTotaldepositmoney.Value = mySqldr.Item("Totaldepositmoney")
                TxtTotalinsure.Value = mySqldr.Item("Totalinsure")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtComments.Text = mySqldr.Item("Comments")
                ' A status of "C" marks the document cancelled in red, and any other value counts
                ' as normal in blue. The matching code is kept in mStatus.
                If mySqldr.Item("Billingstatus") = "C" Then
                    ' The TH setting picks the Thai label, and any other language gets the English
                    ' text.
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

                ' The header reader must be closed here because the next queries run on the same
                ' connection.
                mySqldr.Close()
                Dim mySumrecvinsure As Decimal = 0, mySumrecvreserve As Decimal = 0, mySumrecvdeposit As Decimal = 0
                Dim mySumpayinsure As Decimal = 0, mySumpayreserve As Decimal = 0, mySumpaydeposit As Decimal = 0
                Dim mySuminsurediff As Decimal = 0, mySumreservediff As Decimal = 0, mySumdepositdiff As Decimal = 0
                ' The balance queries rely on TxtArcarddoc having just been filled from the
                ' header, so they must stay after the header read.
                mySql = "Select Sum(Recvinsure) AS Recvinsures,Sum(Payinsure) AS Payinsures  "
                mySql = mySql & " From Insuremoney Where Arcarddoc='" & Replace(TxtArcarddoc.Text, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' SUM over no matching rows still returns one row with NULL values, so the
                ' IsDBNull checks keep the totals at 0 and the difference becomes 0.
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Recvinsures")) = False Then
                        mySumrecvinsure = mySqldr.Item("Recvinsures")
                    End If
                    If IsDBNull(mySqldr.Item("Payinsures")) = False Then
                        mySumpayinsure = mySqldr.Item("Payinsures")
                    End If
                    ' Worked example: received 1000 and paid 400 leave 600 remaining.
                    mySuminsurediff = mySumrecvinsure - mySumpayinsure
                End If
                mySqldr.Close()
                mySql = "Select Sum(Recvreserve) AS Recvreserves,Sum(Payreserve) AS Payreserves  "
                mySql = mySql & " From Reservemoney Where Arcarddoc='" & Replace(TxtArcarddoc.Text, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Recvreserves")) = False Then
                        mySumrecvreserve = mySqldr.Item("Recvreserves")
                    End If
                    If IsDBNull(mySqldr.Item("Payreserves")) = False Then
                        mySumpayreserve = mySqldr.Item("Payreserves")
                    End If
                    mySumreservediff = mySumrecvreserve - mySumpayreserve
                End If

                mySqldr.Close()
                mySql = "Select Sum(Recvdeposit) AS Recvdeposits,Sum(Paydeposit) AS Paydeposits  "
                mySql = mySql & " From Depositmoney Where Arcarddoc='" & Replace(TxtArcarddoc.Text, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Recvdeposits")) = False Then
                        mySumrecvdeposit = mySqldr.Item("Recvdeposits")
                    End If
                    If IsDBNull(mySqldr.Item("Paydeposits")) = False Then
                        mySumpaydeposit = mySqldr.Item("Paydeposits")
                    End If
                    mySumdepositdiff = mySumrecvdeposit - mySumpaydeposit
                End If
                mySqldr.Close()
                ' Math.Round on a Decimal rounds halves to even, so 2.345 becomes 2.34.
                ' FormatNumber then shows two decimals with grouping, so 600 is shown as 600.00.
                LbRemaininsure.Text = FormatNumber(Math.Round(mySuminsurediff, 2))
                LbRemainreserve.Text = FormatNumber(Math.Round(mySumreservediff, 2))
                LbRemaindeposit.Text = FormatNumber(Math.Round(mySumdepositdiff, 2))

                ' The accounting header is matched by this document number and by the form's own
                ' Name in Frmsrc, which ties it to entries made from this form.
                mySql = "Select * From Accdatahead "
                mySql &= " Where Refdoc='" & Replace(TxtDocno.Text, "'", "''") & "' "
                mySql &= " And Frmsrc='" & Name & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' When no accounting header exists, the book labels are blanked so values from a
                ' previously shown document do not remain.
                If mySqldr.HasRows = True Then
                    LbBookcode.Text = mySqldr.Item("Bookcode")
                    LbBookdes.Text = mySqldr.Item("Bookdes")
                    LbBookname.Text = mySqldr.Item("Bookname")
                    LbBookacc.Text = mySqldr.Item("Bookacc")
                Else
                    LbBookcode.Text = ""
                    LbBookdes.Text = ""
                    LbBookname.Text = ""
                    LbBookacc.Text = ""
                End If
                mySqldr.Close()

                ' Detail lines are sorted by Items and then Acccode, so the grid keeps a stable
                ' line order.
                mySql = "Select * From  Billingdetail Where Docno='" & Replace(SeekCode, "'", "''") & "' "
                mySql &= " Order by Items,Acccode "
                ' The adapter type must match the provider chosen at the top; the connection is
                ' already open, so Fill runs on it directly.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                ' A fresh DataSet is built on every call, so the grid is rebound rather than
                ' merged with earlier rows.
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "Billingdetail")
                GridControl.DataSource = myDataset.Tables("Billingdetail")
                ' ShowBookcode is called only when no accounting header supplied a book code.
                If Trim(LbBookcode.Text).Length = 0 Then ShowBookcode("")
            Else
                ' New-document path: the code the user asked for becomes the document number, and
                ' every field is reset to a default.
                mySqldr.Close()
                TxtDocno.Text = SeekCode
                TxtDays.DateTime = Date.Now
                TxtTimes.Time = Timenow()
                TxtDateline.DateTime = Date.Now
                TxtRefdoctrans.Text = ""
                TxtRoomcode.Text = ""
                TxtArcarddoc.Text = ""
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
                TxtComments.Text = ""
                ' A new document starts with the tax rate held in myTaxrate rather than zero.
                TxtTaxrate.Value = myTaxrate
                TxtTaxdoc.Text = ""
                TxtTotaltrade.Value = 0
                TxtTotaltax.Value = 0
                TxtTotalreducepercent.Value = 0
                TxtTotalreducemoney.Value = 0
                TxtTotalamount.Value = 0
                TxtTotalall.Value = 0
                TxtTotalinsure.Value = 0
                TxtTotalreserve.Value = 0
                TxtTotaldepositmoney.Value = 0
                SetTemp()
                ComboTaxtype.SelectedIndex = 0
                ComboSaletype.SelectedIndex = 0
                LbStatus.Text = ""
                LbRemaininsure.Text = "0.00"
                LbRemainreserve.Text = "0.00"
                LbRemaindeposit.Text = "0.00"

                ' Month() is 1-based and the combo is 0-based, so January selects index 0.
                ComboMonth.SelectedIndex = Month(Date.Now) - 1
                Dim myDate As Date = Date.Now
                Dim myYear As Integer = myDate.Year
                TxtYear.Text = myYear
                ' With the TH setting, 543 is added to the year, so 2000 becomes 2543. A year
                ' already at 2500 or more is left unchanged, so it is never shifted twice.
                If myLanguage = "TH" Then If myYear < 2500 Then TxtYear.Text = myYear + 543
                ShowBookcode("")
            End If
            ' The reader is already closed in both branches, and the connection is released before
            ' the method returns.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' On any error, the message is prefixed with mErrorMsg and the connection is closed.
            ' Fields filled before the failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
End Class
