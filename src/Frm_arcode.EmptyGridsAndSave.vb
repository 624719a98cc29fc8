' Prepares the contract and car grids with blank starter rows and sends the Save toolbar button to
' an add or an edit. SetTemp opens a connection of the kind chosen by myDatabasetype and fills
' each grid from a query filtered on a fixed marker code, which gives each grid its table's
' columns. It then appends 8 numbered contract rows and 25 numbered car rows with empty fields.
' SaveData checks the permission flags and uses ChkMode on the form caption to pick AddData or
' EditData.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkLoop stays False for the whole fill and is set back to True in Finally, even when an
    ''' error occurs.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Dim myDS As DataSet
        Dim i As Integer
        Dim mSQLCmd As String
        Dim ex As Exception

        ' 0 gives OleDb, 1 gives SQL Server and 2 gives MySQL; any other value leaves myConn as it
        ' was.
        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        mSQLCmd = ""
        Try
            'Connect
            With myConn
                ' An ADO.NET connection string cannot be changed while the connection is open, so
                ' an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQLCmd = "Select * From Arcontract Where Arcode='XXXXBLANKXXXX' "
            ' The adapter type must match the connection type, so this uses the same switch as the
            ' connection.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQLCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQLCmd, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQLCmd, myConn)
            End Select
            myDS = New DataSet
            myAdapter.Fill(myDS, "Arcontract")
            ' The grid is bound to the DataTable, so the rows added next go into that table.
            GridControl.DataSource = myDS.Tables("Arcontract")

            'Set Default Contract Table
            For i = 1 To 8
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Items"), i)
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractidcard"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contracttitle"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractname"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractrelation"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractaddr1"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractaddr2"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contracttel"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractemail"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Contractcomment"), "")
            Next
            ' Adding rows leaves focus on the last new row, so focus is moved back to the first
            ' row.
            GridView.MoveFirst()

            mSQLCmd = "Select * From Arcar Where Arcode='BLANK' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQLCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQLCmd, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQLCmd, myConn)
            End Select
            myDS = New DataSet
            myAdapter.Fill(myDS, "Arcar")
            GridControlCar.DataSource = myDS.Tables("Arcar")

            'Set Default Car Table
            For i = 1 To 25
                GridViewCar.AddNewRow()
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Items"), i)
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cartype"), "1")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carregno"), "")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carbrand"), "")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carclass"), "")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Carcolor"), "")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Caroccupant"), "")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cardocref"), "")
                GridViewCar.SetFocusedRowCellValue(GridViewCar.Columns("Cardocpath"), "")
            Next
            GridViewCar.MoveFirst()

            myConn.Close()
        Catch ex
            ' Rows added before the failure stay in the grids.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            ' The connection is closed here as well, which covers the error path.
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(sender As Object, e As EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub SaveData()
        ' The save stops only when both the add and the edit flags are "N"; either flag alone lets
        ' it continue.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' Only "A" leads to AddData; any other result from ChkMode, including an empty one, goes
        ' to EditData.
        Select Case ChkMode(Me.Text)
            Case "A" : Call AddData()
            Case Else : Call Me.EditData()
        End Select
    End Sub

End Class
