' Fills the nation-code and occupation-code drop-downs from their lookup tables, and sends the
' Save button to an add or an edit routine. Both loaders build their provider-specific connection
' and command from myDatabasetype. They store them in the form-level myConn, myCmd and mySqldr
' fields, which they share with each other, so one load must finish before the next starts.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

#Region "Code Data"
    ''' <summary>
    ''' Reads every Nationcode row in sorted order into ComboNationcode and ends with the blank
    ''' first entry selected.
    ''' </summary>
    Private Sub SetNationcode()
        Dim SQL As String = ""

        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ' MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' mysql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        ' The connection created here replaces the one from the block above and is the one opened
        ' below; myCmd from the first block is kept.
        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
            Case 1 ' MS SQL
                myConn = New SqlClient.SqlConnection
            Case 2 ' mysql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' All columns are fetched, but only the Nationcode column is read.
            SQL = "Select * From Nationcode Order by Nationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboNationcode.Items.Clear()
            ' The blank entry at index 0 lets the user leave the code empty. It also means the
            ' count is at least one below, so the selection always lands on the blank.
            ComboNationcode.Items.Add("")
            Do While mySqldr.Read
                ComboNationcode.Items.Add(mySqldr.Item("Nationcode"))
            Loop
            ' The reader is closed before its connection.
            mySqldr.Close()
            myConn.Close()

            If ComboNationcode.Items.Count > 0 Then
                ComboNationcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' On failure the combo may hold only part of the list, and the message is prefixed
            ' with mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs on both the success and the error path, so the wait cursor never stays on.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Reloading clears the combo and resets it to the blank entry, so the current occupation
    ''' choice is lost.
    ''' </summary>
    Private Sub BtnRefOcccode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefOcccode.Click
        Call SetOcccode()
    End Sub

    ''' <summary>
    ''' Same steps as SetNationcode, applied to the Occcode table and ComboOcccode.
    ''' </summary>
    Private Sub SetOcccode()
        Dim SQL As String = ""

        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ' MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' mysql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
            Case 1 ' MS SQL
                myConn = New SqlClient.SqlConnection
            Case 2 ' mysql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SQL = "Select * From Occcode Order by Occcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboOcccode.Items.Clear()
            ComboOcccode.Items.Add("")
            Do While mySqldr.Read
                ComboOcccode.Items.Add(mySqldr.Item("Occcode"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboOcccode.Items.Count > 0 Then
                ComboOcccode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving continues only when the card-status index is 0 or -1 (no selection). For example,
        ' index 2 returns without saving and without a message.
        If ComboCardstatus.SelectedIndex > 0 Then
        Else
            ' Exits only when both flags are "N". With mCanadd "N" and mCanedit "Y", a form in add
            ' mode still reaches AddData.
            If mCanadd = "N" And mCanedit = "N" Then Exit Sub  ' ยกเลิก
            ' A ChkMode result of "A" calls AddData; any other value calls EditData.
            If ChkMode(Me.Text) = "A" Then AddData() Else EditData()
        End If
    End Sub
#End Region

End Class
