' Loads one electric meter document, keyed by its Payitem value, into the form's header fields and
' detail grid, and sends a save to either adding or editing. ShowElectric picks the ADO.NET
' provider from myDatabasetype and reuses the shared myConn, myCmd, mySqldr and myAdapter objects.
' It reads the header row, then the detail rows, then looks up a card type for each detail row.
' The form caption set here records Add or Edit mode, and SaveData later reads that caption to
' decide which routine runs.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors.Mask
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty SeekDoc returns at once and leaves the form unchanged. mChkLoop stays False while
    ''' loading and becomes True only after a load that raises no exception.
    ''' </summary>
    Private Sub ShowElectric(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub
        mChkLoop = False
        ' 0 selects OleDb, 1 SqlClient and 2 MySql; any other value leaves the earlier connection
        ' and command objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim vSQL As String = ""
        Dim mDs As DataSet
        Dim mRoutine As Integer
        Try
            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to be reassigned while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" placeholders by position, so the "@Payitem" name matters only for
            ' SqlClient and MySql.
            vSQL = "Select * From Electricmeterhead Where Payitem=" & If(myDatabasetype = 0, "?", "@Payitem") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQL
                .Parameters.Clear()
                .Parameters.AddWithValue("@Payitem", SeekDoc)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A found header puts the form in Edit mode and fills the grid; no header means Add
            ' mode, and the grid is not rebound here.
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersontitle.Text = mySqldr.Item("Persontitle")
                TxtPersonname.Text = mySqldr.Item("Personname")
                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader is closed before the adapter and the lookup loop run further commands
                ' on the same connection.
                mySqldr.Close()

                ' Electricrate is aliased as Electrictype so the table already has that column; a
                ' row with no matching Arcardhead record keeps its rate value.
                vSQL = "Select  Electricmeterdetail.*,Electricrate As Electrictype From Electricmeterdetail Where Payitem=" & If(myDatabasetype = 0, "?", "@Payitem") & " Order By Roomcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQL, myConn)

                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", SeekDoc)
                mDs = New DataSet
                myAdapter.Fill(mDs, "Electricmeterdetail")
                ' One lookup query runs per detail row, so a document with 3 rows issues 3 extra
                ' queries.
                For mRoutine = 0 To mDs.Tables("Electricmeterdetail").Rows.Count - 1
                    vSQL = "Select Electrictype From Arcardhead Where Arcarddoc = " & If(myDatabasetype = 0, "?", "@Arcarddoc") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vSQL
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Arcarddoc", mDs.Tables("Electricmeterdetail").Rows.Item(mRoutine).Item("Arcarddoc"))
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDs.Tables("Electricmeterdetail").Rows.Item(mRoutine).Item("Electrictype") = mySqldr.Item("Electrictype")
                    End If
                    mySqldr.Close()
                Next
                ' The table is bound only after the loop, so the grid shows the card types found
                ' by the lookups.
                GridControl.DataSource = mDs.Tables("Electricmeterdetail")
            Else
                Text = SetMode(mFormtext, "Add")
            End If
            mySqldr.Close()
            Call SetGrid()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()

    End Sub
    ''' <summary>
    ''' Nothing is saved when both add and edit rights are "N". Otherwise a caption mode of "A"
    ''' calls AddData, and every other mode calls EditData.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()

        End If
    End Sub
End Class
