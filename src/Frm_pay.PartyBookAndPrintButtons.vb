' Fills Frm_pay's party and book fields from database lookups and sends the toolbar print and
' design buttons to PrintData. ShowArcode and ShowApcode each copy one Arcode or Apcode row into
' the same set of Txtdoc text boxes, and ShowBookcode copies a Bookcode row into the book labels.
' Each lookup builds the shared myConn and myCmd for the provider chosen by myDatabasetype, opens
' the connection, reads, and closes it again. BtnAddbook opens a search dialog and then looks up
' whatever code is left in myFormParameterStrA.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors

Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up one Arcode row by code and shows its title, name, addresses, phone, email, id card,
    ''' branch code and website in the Txtdoc boxes; when no row matches, the boxes keep their
    ''' previous text.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekDoc As String)
        ' A myDatabasetype of 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL; any other
        ' value leaves the previous myConn and myCmd in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mDsData As DataSet
        Dim mSql As String = ""
        Dim myData0 As OleDbDataReader
        Dim myData1 As SqlDataReader
        Dim myData2 As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam As String = "@SeekDoc"
            ' OleDb takes only positional "?" placeholders, while SQL Server and MySQL bind by
            ' name. For code "A001" on OleDb the text becomes "Select * From Arcode Where Arcode
            ' =?  Order by Arcode ".
            If myDatabasetype = 0 Then mParam = "?"
            mSql = "Select * From Arcode Where Arcode =" & mParam & " "
            mSql = mSql & " Order by Arcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                ' The single value is bound under the name @SeekDoc, which OleDb ignores and fills
                ' by position instead.
                .Parameters.AddWithValue("@SeekDoc", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row, and HasRows then tells whether any row came back. If
            ' several rows share the code, whichever comes first is shown.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each column is converted to text as it is assigned, so a database null fails
                ' here and ends in the message box, leaving the boxes already set filled.
                TxtDoccode.Text = mySqldr.Item("Arcode")
                TxtDoctitle.Text = mySqldr.Item("Artitle")
                TxtDocname.Text = mySqldr.Item("Arname")
                TxtDocaddr1.Text = mySqldr.Item("Araddr1")
                TxtDocaddr2.Text = mySqldr.Item("Araddr2")
                TxtDoctel.Text = mySqldr.Item("Artel")
                TxtDocemail.Text = mySqldr.Item("Aremail")
                TxtDocidcard.Text = mySqldr.Item("Aridcard")
                TxtDocbranchcode.Text = mySqldr.Item("Arbranchcode")
                TxtDocwebsite.Text = mySqldr.Item("Arwebsite")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Any failure in opening, querying or reading is reported with the mErrorMsg prefix,
            ' and the connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ShowArcode against the Apcode table and its Ap-prefixed columns, writing into the
    ''' same text boxes, so whichever lookup ran last decides what they show.
    ''' </summary>
    Private Sub ShowApcode(ByVal SeekDoc As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mDsData As DataSet
        Dim mSql As String = ""
        Dim myData0 As OleDbDataReader
        Dim myData1 As SqlDataReader
        Dim myData2 As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam As String = "@SeekDoc"
            If myDatabasetype = 0 Then mParam = "?"
            mSql = "Select * From Apcode Where Apcode =" & mParam & " "
            mSql = mSql & " Order by Apcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekDoc", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtDoccode.Text = mySqldr.Item("Apcode")
                TxtDoctitle.Text = mySqldr.Item("Aptitle")
                TxtDocname.Text = mySqldr.Item("Apname")
                TxtDocaddr1.Text = mySqldr.Item("Apaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Apaddr2")
                TxtDoctel.Text = mySqldr.Item("Aptel")
                TxtDocemail.Text = mySqldr.Item("Apemail")
                TxtDocidcard.Text = mySqldr.Item("Apidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Apbranchcode")
                TxtDocwebsite.Text = mySqldr.Item("Apwebsite")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The dialog is modal, so myFormParameterStrA is read only after it closes.
    ''' </summary>
    Private Sub BtnAddbook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddbook.Click
        Dim SeekFormA As New Frm_seekbookcode
        SeekFormA.Location = New Point(myScreenX, myScreenY)
        SeekFormA.ShowDialog(Me)
        ' A blank or whitespace-only code skips the lookup and keeps the current labels. The value
        ' is passed untrimmed.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowBookcode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Shows a Bookcode row in the book labels and clears them when nothing matches.
    ''' </summary>
    Private Sub ShowBookcode(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim myData0 As OleDbDataReader
        Dim myData1 As SqlDataReader
        Dim myData2 As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam As String = "@SeekDoc"
            If myDatabasetype = 0 Then mParam = "?"
            mSql = "Select * From Bookcode "
            ' An empty SeekCode leaves out the Where clause and the parameter, so every row is
            ' read in Bookcode order and the first one is shown.
            If SeekCode.Length > 0 Then mSql = mSql & " Where Bookcode=" & mParam & " "
            mSql = mSql & " Order by Bookcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                If SeekCode.Length > 0 Then .Parameters.AddWithValue("@SeekDoc", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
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
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' The print button calls PrintData with "P".
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' The design button calls PrintData with "D".
        PrintData("D")
    End Sub

End Class
