' Loads an open calculation card for the period chosen in TxtYear and ComboMonth into the billing
' form, found either by card document number or by room code. The card header fills the form
' fields. Billinghead is then checked for an open billing with Refdoctype '1' on the same card and
' period; if one exists, the user is warned and the form is reset. Otherwise the customer code
' comes from Arcardhead and the Calccarddetail lines are bound to the grid. All steps share the
' form-level connection, command and reader, which is closed on each exit once opened, and every
' value placed in the SQL text goes through EscapeSqlText.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports MySql.Data.MySqlClient
Imports System.Management
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports Stimulsoft.Report

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode is a card document number when mType is "CARD" and a room code otherwise. An empty
    ''' SeekCode returns at once, leaving the form and database untouched.
    ''' </summary>
    Sub ShowCalccard(ByVal SeekCode As String, ByVal mType As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value reuses whatever objects
        ' myConn and myCmd already held.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection() : myCmd = New OleDbCommand()
            Case 1 : myConn = New SqlConnection() : myCmd = New SqlCommand()
            Case 2 : myConn = New MySqlConnection() : myCmd = New MySqlCommand()
        End Select
        Dim mySql As String = "", myDocno As String, myRoomcode As String

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With

            ' Kept so both reset branches can put back the user's document number and room code
            ' after clearing everything else.
            myDocno = TxtDocno.Text
            myRoomcode = TxtRoomcode.Text
            '-------------------------------------------
            mySql = "Select * From  Calccardhead Where Payitem='" & EscapeSqlText(TxtYear.Text) & "-" & EscapeSqlText(ComboMonth.Text) & "' "
            ' Any mType other than exactly "CARD" filters by room code.
            If mType = "CARD" Then
                mySql = mySql & " And Docno ='" & EscapeSqlText(SeekCode) & "' "
            Else
                mySql = mySql & " And Roomcode ='" & EscapeSqlText(SeekCode) & "' "
            End If
            ' Only cards with status 'N' are loaded.
            mySql = mySql & "  And Calccardstatus = 'N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader()

            End With

            ' Read is called once and HasRows is checked afterwards, so when several cards match,
            ' only the first row returned is used.
            mySqldr.Read()
            Dim mySeekDoc As String = "", mySeekdoctrans As String = "", mySeekRoomcode As String = ""
            If mySqldr.HasRows = True Then
                ' Column values are assigned directly, so a NULL in any of these columns throws
                ' and ends in the Catch block with the form partly filled.
                TxtRefdoctrans.Text = mySqldr.Item("Docno")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                ' Payitem is read as "YYYY-MM": characters 1-4 give the year and 6-7 the month, so
                ' "2567-03" gives year 2567 and month "03", keeping the leading zero.
                ComboMonth.Text = Mid(mySqldr.Item("Payitem"), 6, 2)
                TxtYear.Text = Mid(mySqldr.Item("Payitem"), 1, 4)
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1") : TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel") : TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail") : TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' Taxtype is stored 1-based and the combo index is 0-based, so Taxtype 2 selects
                ' index 1.
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotalreserve.Value = mySqldr.Item("Totalreserve")
                TxtTotaldepositmoney.Value = mySqldr.Item("Totaldepositmoney")
                ' The insurance total is not read from the card; it always starts at zero.
                TxtTotalinsure.Value = 0

                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader must be closed before the shared command runs another query on the
                ' same connection.
                mySqldr.Close()

                ' Year and month were just overwritten from the card's Payitem, so this check uses
                ' the card's own period.
                mySql = "Select * From Billinghead Where Payitem='" & EscapeSqlText(TxtYear.Text) & "-" & EscapeSqlText(ComboMonth.Text) & "' "
                ' Both branches filter on the card's Arcarddoc; the room-code path also requires
                ' Roomcode to equal SeekCode.
                If mType = "CARD" Then
                    mySql = mySql & " And Arcarddoc ='" & EscapeSqlText(TxtArcarddoc.Text) & "' "
                Else
                    mySql = mySql & " And Arcarddoc ='" & EscapeSqlText(TxtArcarddoc.Text) & "' "
                    mySql = mySql & " And Roomcode ='" & EscapeSqlText(SeekCode) & "' "
                End If
                mySql = mySql & " And Billingstatus = 'N' "
                mySql = mySql & " And Refdoctype = '1' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader()

                End With
                mySqldr.Read()
                ' An open billing already tied to this card and period blocks loading. Its Docno
                ' is shown in the warning, and the form is then reset the same way as when no card
                ' is found.
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mWarningMsg3 & " (" & mySqldr.Item("Docno") & ")", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()

                    TxtDocno.Text = myDocno
                    TxtDays.DateTime = DateTime.Now
                    TxtTimes.Time = CDate(Timenow())
                    TxtDateline.DateTime = DateTime.Now
                    TxtRefdoctrans.Text = ""
                    TxtRoomcode.Text = myRoomcode
                    TxtArcarddoc.Text = "" : TxtDoccode.Text = ""
                    TxtDoctitle.Text = "" : TxtDocname.Text = "" : TxtDocaddr1.Text = "" : TxtDocaddr2.Text = ""
                    TxtDoctel.Text = "" : TxtDocfax.Text = "" : TxtDocemail.Text = "" : TxtDocidcard.Text = ""
                    TxtDocbranchcode.Text = "" : TxtComments.Text = ""
                    TxtTaxrate.Value = myTaxrate : TxtTaxdoc.Text = ""
                    TxtTotaltrade.Value = 0 : TxtTotaltax.Value = 0 : TxtTotalreducepercent.Value = 0
                    TxtTotalreducemoney.Value = 0 : TxtTotalamount.Value = 0 : TxtTotalall.Value = 0
                    TxtTotalinsure.Value = 0 : TxtTotalreserve.Value = 0 : TxtTotaldepositmoney.Value = 0
                    Call SetTemp()
                    ComboTaxtype.SelectedIndex = 0 : ComboSaletype.SelectedIndex = 0 : LbStatus.Text = ""

                    LbRemaininsure.Text = "0.00"

                    ' Month is 1-based and the index is 0-based, so March selects index 2.
                    ComboMonth.SelectedIndex = Month(Date.Now) - 1
                    Dim myYear As Integer = Date.Now.Year
                    TxtYear.Text = myYear
                    ' For Thai, the Christian year is shown in the Buddhist Era: 2024 becomes
                    ' 2567. A year already at 2500 or above is kept.
                    If myLanguage = "TH" Then
                        If myYear < 2500 Then
                            TxtYear.Text = myYear + 543
                        End If

                    End If
                    ShowBookcode("")

                    ' This early exit skips ChkOtherdiscount, which runs on the other two paths.
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
                '----- master data-----------------------------------------------------------------
                mySql = "Select * From  Arcardhead Where Arcarddoc='" & EscapeSqlText(TxtArcarddoc.Text) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader()

                End With

                mySqldr.Read()
                ' If no customer row matches, TxtDoccode keeps whatever it showed before.
                If mySqldr.HasRows = True Then
                    TxtDoccode.Text = mySqldr.Item("Doccode")
                End If
                mySqldr.Close()
                '-------Detail--------------------------------------------------------------------------

                mySql = "Select * From  Calccarddetail Where Docno='" & EscapeSqlText(TxtRefdoctrans.Text) & "' "
                ' The order by Items and then Acccode sets the line order in the grid.
                mySql = mySql & " Order by Items,Acccode "


                ' The adapter follows the same provider choice. Fill runs on the connection that
                ' is already open and leaves it open.
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter() : myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter() : myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter() : myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select
                Dim ds = New DataSet()


                myAdapter.Fill(ds, "Calccarddetail")
                ' Each load binds a new DataSet, replacing the previous lines; the not-found and
                ' blocked branches leave the grid's existing data source as it was.
                GridControl.DataSource = ds.Tables("Calccarddetail")
            Else
                ' When no open card matches, the header is reset to today's date, time and period,
                ' and the saved document number and room code are restored.
                mySqldr.Close()
                TxtDocno.Text = myDocno
                TxtDays.DateTime = DateTime.Now
                TxtTimes.Time = CDate(Timenow())
                TxtDateline.DateTime = DateTime.Now
                TxtRefdoctrans.Text = "" : TxtRoomcode.Text = myRoomcode
                TxtArcarddoc.Text = "" : TxtDoccode.Text = ""
                TxtDoctitle.Text = "" : TxtDocname.Text = "" : TxtDocaddr1.Text = "" : TxtDocaddr2.Text = ""
                TxtDoctel.Text = "" : TxtDocfax.Text = "" : TxtDocemail.Text = "" : TxtDocidcard.Text = ""
                TxtDocbranchcode.Text = "" : TxtComments.Text = ""
                TxtTaxrate.Value = myTaxrate : TxtTaxdoc.Text = ""
                TxtTotaltrade.Value = 0 : TxtTotaltax.Value = 0 : TxtTotalreducepercent.Value = 0
                TxtTotalreducemoney.Value = 0 : TxtTotalamount.Value = 0 : TxtTotalall.Value = 0
                TxtTotalinsure.Value = 0 : TxtTotalreserve.Value = 0 : TxtTotaldepositmoney.Value = 0
                Call SetTemp()
                ComboTaxtype.SelectedIndex = 0 : ComboSaletype.SelectedIndex = 0 : LbStatus.Text = ""

                LbRemaininsure.Text = "0.00"

                ComboMonth.SelectedIndex = Month(Date.Now) - 1
                Dim myYear As Integer = Date.Now.Year
                TxtYear.Text = myYear
                If myLanguage = "TH" Then
                    If myYear < 2500 Then
                        TxtYear.Text = myYear + 543
                    End If

                End If

                Call ShowBookcode("")
            End If
            mySqldr.Close()
            ' Runs after both the loaded and the not-found paths, while the connection is still
            ' open.
            Call ChkOtherdiscount()

            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as a failed open or a NULL conversion, is reported with mErrorMsg,
            ' and the connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value stays inside its SQL literal: O'Neil becomes O''Neil. For
    ''' MySQL (type 2) backslashes are also doubled because MySQL treats them as escapes in string
    ''' literals. Nothing is turned into an empty string.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Dim result As String = value.Replace("'", "''")
        If myDatabasetype = 2 Then result = result.Replace("\", "\\")
        Return result
    End Function

End Class
