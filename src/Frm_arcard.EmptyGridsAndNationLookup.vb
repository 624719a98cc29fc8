' Rebuilds the entry grids on the room-billing form and wires a button to the nationality lookup.
' SetTemp opens one connection whose provider is picked by myDatabasetype. It then runs a select
' per grid, each filtered on a fixed placeholder document number, and binds each grid to the
' resulting table. The charge grid is seeded with 25 default rows and the guest grid with 9 blank
' rows. mChkLoop is False during this work and set back to True in Finally, even after an error.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds every detail grid of the form to a table read through the shared myConn and myAdapter
    ''' fields, using the same select-then-bind pattern for each grid.
    ''' </summary>
    Private Sub SetTemp()
        ' Cleared first and restored only in Finally, so it is False for the whole rebuild,
        ' whether it succeeds or fails.
        mChkLoop = False
        Dim I As Integer

        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL. Any other value creates
        ' nothing and leaves myConn as it was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim strSql As String = ""
        Dim myds As DataSet
        Try
            With myConn
                ' An open connection is closed first because ADO.NET does not allow
                ' ConnectionString to be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Arcardroommoney Where Arcarddoc='XXXBLANKXXX' "
            ' The adapter and command must come from the same provider as myConn, so this Select
            ' Case mirrors the one that created the connection.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            ' Fill names the table "Arcardroommoney", and the next line looks the table up under
            ' that same name.
            myAdapter.Fill(myds, "Arcardroommoney")
            GridControl.DataSource = myds.Tables("Arcardroommoney")
            ' Seeds the charge grid with 25 default rows so the user can type straight into them.
            For I = 1 To 25
                ' AddNewRow opens a new row and focuses it, so the SetFocusedRowCellValue calls
                ' that follow fill that row.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                ' Each seeded row starts with Acctype "1", Paytype "10", and zero quantity, price
                ' and sum.
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "10")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0)
                ' Taxcalc becomes "Y" when mySetTax is "1" or "2" and "N" when it is "3". For any
                ' other mySetTax value the column is left unset.
                If mySetTax = "1" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")

                ElseIf mySetTax = "2" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")

                ElseIf mySetTax = "3" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "N")

                End If
                ' Calling AddNewRow again ends editing of the row just filled and opens another
                ' one. DeleteRow then discards that new, still-empty row, so each pass leaves
                ' exactly one filled row; after 25 passes the grid holds 25.
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
            Next
            ' Puts the focus back on the first seeded row instead of the last.
            GridView.MoveFirst()

            strSql = "Select * From Arcarddetail Where Arcarddoc='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            ' Each grid keeps a reference to the table it was bound to, so replacing myds here
            ' does not unbind the grids set earlier.
            myds = New DataSet
            myAdapter.Fill(myds, "Arcarddetail")
            GridControlCarddetail.DataSource = myds.Tables("Arcarddetail")
            'แม่บ้าน
            strSql = "Select * From Maintainroom Where Docno='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Maintainroom")
            GridControlMaintainroom.DataSource = myds.Tables("Maintainroom")
            'น้ำ
            strSql = "Select * From Arcardwater Where Arcarddoc='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Arcardwater")
            GridControlWater.DataSource = myds.Tables("Arcardwater")
            'ไฟ
            strSql = "Select * From Arcardelectric Where Arcarddoc='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Arcardelectric")
            GridControlElectric.DataSource = myds.Tables("Arcardelectric")

            '*** Guest 
            strSql = "Select * From Arcardinroom Where Arcarddoc='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Arcardinroom")
            GridControlGuest.DataSource = myds.Tables("Arcardinroom")
            ' Seeds the guest grid with 9 rows whose code, title, name, nickname, phone, fax and
            ' email are empty strings.
            For I = 1 To 9
                GridViewGuest.AddNewRow()
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arcode"), "")
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Artitle"), "")
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arname"), "")
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arnickname"), "")
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Artel"), "")
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arfax"), "")
                GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Aremail"), "")

                ' This uses the same commit-then-delete step as the charge grid, leaving 9 filled
                ' guest rows.
                GridViewGuest.AddNewRow()
                GridViewGuest.DeleteRow(GridViewGuest.FocusedRowHandle)
            Next
            GridViewGuest.MoveFirst()
            '*** Complaint
            strSql = "Select * From Arcomplain Where Docno='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Arcomplain")
            GridControlComplaint.DataSource = myds.Tables("Arcomplain")
            ' This query and binding repeat the Maintainroom step, and GridControlMaintainroom
            ' ends up bound to this second table.
            strSql = "Select * From Maintainroom Where Docno='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Maintainroom")
            GridControlMaintainroom.DataSource = myds.Tables("Maintainroom")
            ' The connection is closed once the grids are bound. Finally closes it again, which
            ' ADO.NET treats as a no-op on a connection that is already closed.
            myConn.Close()
        Catch ex As Exception
            ' The message is prefixed with mErrorMsg. Grids after the failing step keep whatever
            ' binding they had before this call.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
   
    ''' <summary>
    ''' Delegates to SetNationcode, which does the nationality-code lookup.
    ''' </summary>
    Private Sub BtnRefNationcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefNationcode.Click
        SetNationcode()
    End Sub
End Class
