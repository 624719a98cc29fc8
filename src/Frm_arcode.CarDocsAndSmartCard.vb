' Partial form code that opens a car document from the grid and fills the customer fields from an
' ID card. The smart-card button starts an external reader program in the startup folder and arms
' TimerSmartcard. When the timer fires, the code reads the first line of id.txt, fills the text
' boxes, looks up an existing record by ID in the database, and loads the matching Img<id>.jpg
' photo into Picture and mByte. The reader must have written id.txt before the timer interval
' (mySmartcardTime) runs out. The connection and command objects are shared fields, and mPathfile
' and mByte are left for later save code.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.IO
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Len of a Nothing cell value is 0, so rows without a path are skipped. Process.Start hands
    ''' the path to the shell, which opens it with its associated program, and any failure is
    ''' reported in the message box.
    ''' </summary>
    Private Sub RpCardocref_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpCardocref.ButtonClick
        Try
            If Len(GridViewCar.GetFocusedRowCellValue("Cardocpath")) > 0 Then
                Process.Start(GridViewCar.GetFocusedRowCellValue("Cardocpath"))
            End If
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถเปิดเอกสารนี้ได้ เนื่องจาก" & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the grid's embedded button, for the toolbar.
    ''' </summary>
    Private Sub BtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpen.Click
        Try
            If Len(GridViewCar.GetFocusedRowCellValue("Cardocpath")) > 0 Then
                Process.Start(GridViewCar.GetFocusedRowCellValue("Cardocpath"))
            End If
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถเปิดเอกสารนี้ได้ เนื่องจาก" & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Form-level key preview is turned off while the grid has focus, so the function keys reach
    ''' only GridViewCar_KeyDown, and it is restored when the grid loses focus.
    ''' </summary>
    Private Sub GridViewCar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewCar.GotFocus
        MyBase.KeyPreview = False
    End Sub
    Private Sub GridViewCar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewCar.LostFocus
        MyBase.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Each key is tested separately. F5 passes "P" and F6 passes "D" to PrintData, and F12
    ''' replaces the caption with whatever SwitchMode returns.
    ''' </summary>
    Private Sub GridViewCar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewCar.KeyDown
        If (e.KeyCode = Keys.F2) Then SaveData()
        If (e.KeyCode = Keys.F3) Then DeleteData()
        If (e.KeyCode = Keys.F4) Then ClearText()
        If (e.KeyCode = Keys.F5) Then PrintData("P")
        If (e.KeyCode = Keys.F6) Then PrintData("D")
        If (e.KeyCode = Keys.F9) Then Me.Close()
        If (e.KeyCode = Keys.F12) Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' The comparison binds before And, so this is Ctrl held together with L. The language
        ' dialog gets the form name through myFormParameterStrA.
        If (e.Control And e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                frm.Location = New Point(myScreenX, myScreenY)
                frm.ShowDialog()
            End If
        End If
    End Sub
    Private Sub BtnSmartCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSmartCard.Click
        Dim tRunPath As String
        Dim tStartsm As Process
        Try
            If Trim(TxtAridcard.Text).Length > 0 AndAlso File.Exists(Application.StartupPath & "\id.txt") Then
                ' If the ID on screen matches the last one written to id.txt, the reader is not
                ' started again. The check is skipped while id.txt does not exist yet.
                If Trim(TxtAridcard.Text) = CheckLastNantionIDText() Then Exit Sub
            End If
            ' The old photo is cleared so a stale image does not remain while the reader runs.
            Picture.Image = Nothing
            tRunPath = Application.StartupPath & "\Prisarix Smart Card Reader.exe"
            tStartsm = Process.Start(tRunPath)
            ' Dispose frees only this process handle and leaves the reader running. The timer, not
            ' the process exit, decides when id.txt is read.
            If tStartsm IsNot Nothing Then tStartsm.Dispose()
            TimerSmartcard.Interval = mySmartcardTime
            TimerSmartcard.Enabled = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the first comma field of id.txt's first line, trimmed, or "" when that field is
    ''' "Error". For the line "1234,Mr,…" it returns "1234". Callers check File.Exists first,
    ''' because File.OpenText throws on a missing file.
    ''' </summary>
    Private Function CheckLastNantionIDText() As String
        Dim tRtn As String = ""
        Dim tPathFile As String = Application.StartupPath & "\id.txt"
        Using sr As StreamReader = File.OpenText(tPathFile)
            Dim s As String = sr.ReadLine()
            Dim tArray() As String = Split(s, ",")
            Dim t As String = Trim(tArray(0))
            If t <> "Error" Then
                tRtn = t
            End If
            sr.Close()
        End Using
        Return Trim(tRtn)
    End Function
    Private Sub TimerSmartcard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSmartcard.Tick
        ' Disabled first so that each button press gives exactly one read.
        TimerSmartcard.Enabled = False
        Try
            ' If id.txt is absent or short, the exception is caught here and shown.
            ReadTextNationID()
            If Trim(TxtAridcard.Text).Length > 0 Then OpenImageNationIDFile()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Expects at least 13 comma fields. Field 0 is the ID, 1 the title, 2 and 3 are joined with a
    ''' space as the name, 7 the birthday, and 11 and 12 the address lines. For example,
    ''' "1234,Mr,A,B,…" gives the name "A B".
    ''' </summary>
    Private Sub ReadTextNationID()
        Dim tPathFile As String = Application.StartupPath & "\id.txt"
        Using sr As StreamReader = File.OpenText(tPathFile)
            Dim s As String = sr.ReadLine()
            Dim tArray() As String = Split(s, ",")
            Dim t As String = Trim(tArray(0))
            If t <> "Error" Then
                TxtAridcard.Text = Trim(tArray(0)) 'Aridcard
                TxtArtitle.Text = Trim(tArray(1)) 'Artitle
                TxtArname.Text = Trim(tArray(2)) & " " & Trim(tArray(3)) 'Arname
                TxtDocbirthday.Text = Trim(tArray(7))
                TxtAraddr1.Text = Trim(tArray(11))
                TxtAraddr2.Text = Trim(tArray(12))
                ' The lookup runs after the fields are filled, so a found record is shown last.
                FindAridcard(TxtAridcard.Text)
            Else
                TxtAridcard.Text = ""
                TxtArtitle.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
                TxtAraddr2.Text = ""
            End If
            sr.Close()
        End Using
    End Sub
    Private Sub OpenImageNationIDFile()
        ' For ID 1234 this is the startup folder plus "\Img1234.jpg".
        mPathfile = Application.StartupPath & "\Img" & Trim(TxtAridcard.Text) & ".jpg"
        If File.Exists(mPathfile) Then
            Dim bytes As Byte() = File.ReadAllBytes(mPathfile)
            Dim tOldImage As Image = Picture.Image
            ' The image is built from an in-memory copy of the bytes so the file stays unlocked.
            ' The previous image is disposed only after it has been replaced.
            Picture.Image = Image.FromStream(New MemoryStream(bytes))
            If tOldImage IsNot Nothing Then tOldImage.Dispose()
            If Trim(mPathfile).Length > 0 Then mByte = File.ReadAllBytes(mPathfile)
        Else
            ' No photo from the reader: a save must not read the missing file.
            mPathfile = ""
        End If
    End Sub
    ''' <summary>
    ''' An empty ID returns before any connection is made.
    ''' </summary>
    Private Sub FindAridcard(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL, each with a new connection and command. Any
        ' other value keeps the objects assigned earlier.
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
        Dim aSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional "?" markers and binds parameters by order, so the "@Aridcard"
            ' name added below matters only for the other two providers.
            If myDatabasetype = 0 Then
                aSql = "Select * From Arcode Where Aridcard=?"
            Else
                aSql = "Select * From Arcode Where Aridcard=@Aridcard"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = aSql
                .Connection = myConn
                .Parameters.AddWithValue("@Aridcard", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. HasRows guards the item access when no row
            ' matches.
            mySqldr.Read()
            Dim tArcode As String = ""
            If mySqldr.HasRows = True Then
                tArcode = mySqldr.Item("Arcode")
            End If
            mySqldr.Close()
            myConn.Close()
            ' ShowArcode runs only after the reader and connection are closed, and only for a
            ' non-blank code.
            If Trim(tArcode).Length > 0 Then
                ShowArcode(tArcode)
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

End Class
