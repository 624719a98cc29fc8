' Resets the payment form for a new entry and sends saving to either an insert or an update.
' ClearText blanks the header fields, picks the tax type from mySetTax, restores the default tax
' rate and zeroes the totals. It then calls SetTemp, which rebinds the detail grid to an empty
' Paydetail result and seeds it with twelve numbered blank rows. The save button calls SaveData,
' which checks the add and edit rights and then reads the mode back from the form caption, so the
' Add caption set by ClearText makes the next save an AddData call.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views

Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form


    Private Sub ClearText()
        ' The caption carries the form mode; SaveData later reads it back through ChkMode to
        ' choose between AddData and EditData.
        Me.Text = SetMode(mFormtext, "Add")

        mChkdoc = False
        TxtDocno.Text = ""
        TxtDays.DateTime = Now
        TxtTimes.Time = Timenow()
        TxtRefdoc.Text = ""
        ComboDoctype.SelectedIndex = 0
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
        TxtDateline.DateTime = Now


        ' Only the values "1", "2" and "3" change the tax type; any other value leaves the
        ' previous selection as it was.
        If mySetTax = "1" Then
            ComboTaxtype.SelectedIndex = 0
        ElseIf mySetTax = "2" Then
            ComboTaxtype.SelectedIndex = 1
        ElseIf mySetTax = "3" Then
            ComboTaxtype.SelectedIndex = 2
        End If
        ComboSaletype.SelectedIndex = 0

        TxtTaxrate.Value = 0

        TxtComments.Text = ""

        ' This overwrites the zero set just above, so the tax rate ends at the configured default
        ' in myTaxrate.
        TxtTaxrate.Value = myTaxrate

        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtTotalreducepercent.Value = 0
        TxtTotalreducemoney.Value = 0
        TxtTotalamount.Value = 0
        TxtTotalall.Value = 0

        SetTemp()
        ShowBookcode("")
        mChkrunTempdoc = "N"
        mChkrundoc = "N"

    End Sub


    Private Sub SetTemp()
        Dim mySql As String
        Dim ds As DataSet
        Dim i As Integer
        ' mChkLoop stays False while the grid is being filled and is set back to True in the
        ' Finally block, whether or not filling fails.
        mChkLoop = False

        ' The connection class follows myDatabasetype: 0 is OLE DB, 1 is SQL Server and 2 is
        ' MySQL; any other value keeps the existing myConn.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        mySql = ""

        Try

            '--------------------Doc------------------------
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = ""
            ' The filter is on a placeholder document number, so the fill is expected to return no
            ' rows while still giving the grid the Paydetail columns.
            mySql = "Select * From Paydetail Where Docno='" & "XXXXBLANKXXXXX" & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "Paydetail")

            GridControl.DataSource = ds.Tables("Paydetail")

            '--------------------------------
            For i = 1 To 12
                ' Each pass adds one row numbered by Item from 1 to 12, with empty text fields,
                ' 0.0 amounts and Taxcalc defaulting to Y.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), i)
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")

                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Priceamount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Moneytrade"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Moneytax"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)


                ' Starting another new row commits the one just filled in, and that extra row is
                ' then deleted so it does not stay in the grid.
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)

            Next

            GridView.MoveFirst()


            myConn.Close()


        Catch ex As Exception
            ' On error the message is mErrorMsg followed by the exception text, and the grid may
            ' hold only some of the twelve rows.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            mChkLoop = True
            myConn.Close()

        End Try

    End Sub



    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub



    Private Sub SaveData()
        ' The method returns without a message only when both rights are "N"; a user with either
        ' right reaches both branches below.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If

        ' "A" is the Add mode that ClearText writes into the caption; any other mode is handled as
        ' an edit.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub



End Class
