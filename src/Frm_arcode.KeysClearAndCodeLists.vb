' Handles the form's keyboard shortcuts, resets its input fields and fills three combo boxes from
' lookup tables. ClearText switches the caption to Add mode, empties every field and calls
' SetArgroupcode, SetNationcode and SetOcccode to reload the lists. Each loader builds a
' connection and command for the provider chosen by myDatabasetype and opens it with myStrConn. It
' then reads the table in code order through mySqldr and closes the connection. GetArgroupcode
' turns the "code = description" text that SetArgroupcode builds back into the bare code.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up moves back by sending Shift+Tab.
    ''' The function keys run save, delete, clear, print ("P") or the "D" print variant, close the
    ''' form, or pass the caption through SwitchMode.
    ''' </summary>
    Private Sub Frm_arcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.SendWait("{Tab}")
        If e.KeyCode = Keys.Down Then SendKeys.SendWait("{Tab}")
        If e.KeyCode = Keys.Up Then SendKeys.SendWait("+{Tab}")
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Text = SwitchMode(Text)
        ' Comparison binds tighter than And, so this tests Control together with (KeyCode = L).
        ' Ctrl+L opens the language dialog modally at the stored screen position and hands it this
        ' form's name through myFormParameterStrA. It does nothing when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim ObjForm = New Frm_language
            ObjForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            ObjForm.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab, so the carriage-return character is marked
    ''' handled and the focused control does not also act on it.
    ''' </summary>
    Private Sub Frm_arcode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Shared by F4 and the Clear toolbar button to return the form to a blank Add state.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' The old picture is disposed before its reference is dropped, so its image resources are
        ' released now and not left for garbage collection.
        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
        mPathfile = ""
        mChkrundoc = "N"
        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        TxtArnickname.Text = ""
        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtArtel.Text = ""
        TxtArfax.Text = ""
        TxtAremail.Text = ""
        TxtArwebsite.Text = ""
        TxtDocbirthday.Text = ""
        TxtAridcard.Text = ""
        TxtArpassport.Text = ""
        TxtArvisa.Text = ""
        TxtArbranchcode.Text = ""
        ' Each loader clears and refills its combo and selects index 0, so these lists also come
        ' back fresh from the database.
        SetArgroupcode()
        SetNationcode()
        SetOcccode()
        ' Index 0 must exist in ComboArlevel, or this assignment throws.
        ComboArlevel.SelectedIndex = 0
        TxtComments.Text = ""
        SetTemp()
        ' Returns to the first tab and the code box so the next entry starts at the key field.
        Me.TabControl.SelectedTab = Me.TabPage1
        TxtArcode.Focus()
    End Sub
    Private Sub BtnRefArgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefArgroupcode.Click
        SetArgroupcode()
    End Sub
    ''' <summary>
    ''' Database type 0 uses OLE DB, 1 uses SQL Server and 2 uses the MySQL client. Any other value
    ''' leaves the previous connection and command objects in place.
    ''' </summary>
    Private Sub SetArgroupcode()
        Dim I As Integer
        Dim SqlStr As String = ""
        Dim myReader As OleDbDataReader
        Dim myReader1 As SqlDataReader
        Dim myReader2 As MySqlDataReader
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' If an earlier call left the connection open, it is closed before the connection
                ' string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            SqlStr = "Select * From Argroupcode Order by Argroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboArgroupcode.Items.Clear()
            While mySqldr.Read
                ' Each row becomes one item such as "A01 = Retail", which GetArgroupcode later
                ' splits at the equals sign.
                ComboArgroupcode.Items.Add(mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            ' With no rows the list stays empty and nothing is selected, because setting index 0
            ' on an empty combo would throw.
            If ComboArgroupcode.Items.Count > 0 Then ComboArgroupcode.SelectedIndex = 0
        Catch myErr As Exception
            ' The combo may already be cleared when an error lands here. The message uses the
            ' mErrorMsg prefix, and the cursor is reset in Finally whether or not the load
            ' succeeded.
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the text to the left of " = " in the selected group item, or "" when the text has no
    ''' equals sign.
    ''' </summary>
    Public Function GetArgroupcode() As String
        Dim I As Integer = 0
        GetArgroupcode = ""
        ' Mid is 1-based, and the scan runs from the second-to-last character down to the first.
        ' Each "=" found overwrites the result, so the leftmost one wins. For "A01 = Retail"
        ' (length 12) the "=" sits at 5 and Mid(text, 1, 3) gives "A01".
        For I = ComboArgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboArgroupcode.Text, I, 1) = "=" Then
                ' The length I - 2 drops both the "=" and the space before it.
                GetArgroupcode = Mid(ComboArgroupcode.Text, 1, I - 2)
            End If
        Next
    End Function
    Private Sub BtnRefNationcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefNationcode.Click
        SetNationcode()
    End Sub
    ''' <summary>
    ''' Unlike the group list, items are bare codes, and a blank first item is added so the default
    ''' selection is no nation.
    ''' </summary>
    Private Sub SetNationcode()
        Dim I As Integer
        Dim SqlStr As String = ""
        Dim myReader As OleDbDataReader
        Dim myReader1 As SqlDataReader
        Dim myReader2 As MySqlDataReader
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            SqlStr = "Select * From Nationcode Order by Nationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboNationcode.Items.Clear()
            ' Because this blank entry is always present, the count test below always passes and
            ' index 0 selects the blank.
            ComboNationcode.Items.Add("")
            While mySqldr.Read
                ComboNationcode.Items.Add(mySqldr.Item("Nationcode"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboNationcode.Items.Count > 0 Then ComboNationcode.SelectedIndex = 0
        Catch myErr As Exception
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub BtnRefOcccode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefOcccode.Click
        SetOcccode()
    End Sub
    ''' <summary>
    ''' Same pattern as SetNationcode, reading the Occcode table into ComboOcccode with a leading
    ''' blank entry.
    ''' </summary>
    Private Sub SetOcccode()
        Dim I As Integer
        Dim SqlStr As String = ""
        Dim myReader As OleDbDataReader
        Dim myReader1 As SqlDataReader
        Dim myReader2 As MySqlDataReader
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            SqlStr = "Select * From Occcode Order by Occcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboOcccode.Items.Clear()
            ComboOcccode.Items.Add("")
            While mySqldr.Read
                ComboOcccode.Items.Add(mySqldr.Item("Occcode"))
            End While
            mySqldr.Close()
            myConn.Close()
            ' Index 0 is the blank entry added above, so clearing the form leaves no code
            ' selected.
            If ComboOcccode.Items.Count > 0 Then ComboOcccode.SelectedIndex = 0
        Catch myErr As Exception
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Class
