Imports System.IO
Imports System.Text

''' <summary>
''' Edits the texts of one screen. The screen puts its name into myFormParameterStrA before it
''' opens this form (Ctrl+L). Each line of Language\&lt;name&gt;.ns is comma-separated: field 0 the
''' group, field 1 the control or message key, fields 3, 4 and 5 the TH, EN and OT texts. Only
''' those three are edited; every other field and line is written back as it was.
''' </summary>
Public Class Frm_language

    Dim mFileName As String = ""
    Dim mLines As New List(Of String)

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    Private Sub Frm_language_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetLanguage()
        Me.Text = Me.Text & " : " & myFormParameterStrA
        mFileName = Application.StartupPath & "\Language\" & myFormParameterStrA & ".ns"
        Call LoadData()
    End Sub

    Private Sub SetLanguage()
        If myLanguage <> "TH" Then
            Me.Text = "Language"
            ToolStripSave.Text = "Save (F2)"
            ToolStripExit.Text = "Exit (F9)"
            ColGroup.HeaderText = "Group"
            ColKey.HeaderText = "Key"
            ColName.HeaderText = "Place"
            mErrorMsg = "Error ! "
            mAddMsg = "Save this data ? "
            mNotFoundMsg = "Data not found ! "
        End If
    End Sub

    Private Sub LoadData()
        Dim I As Integer
        Dim mStr() As String
        '
        mLines.Clear()
        GridLang.Rows.Clear()
        If Not File.Exists(mFileName) Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ToolStripSave.Enabled = False
            Exit Sub
        End If
        ' Read as the screens read it (File.OpenText: UTF-8).
        Using sr As StreamReader = File.OpenText(mFileName)
            Dim mLine As String = sr.ReadLine
            Do Until mLine Is Nothing
                mLines.Add(mLine)
                mLine = sr.ReadLine
            Loop
        End Using
        '
        For I = 0 To mLines.Count - 1
            mStr = Split(mLines(I), ",")
            If mStr.Length >= 2 Then
                GridLang.Rows.Add(Trim(mStr(0)), Trim(mStr(1)), Field(mStr, 2), Field(mStr, 3), Field(mStr, 4), Field(mStr, 5), I)
            End If
        Next
    End Sub

    Private Function Field(ByVal mStr() As String, ByVal mIndex As Integer) As String
        If mIndex < mStr.Length Then Return Trim(mStr(mIndex))
        Return ""
    End Function

    Private Sub SaveData()
        Dim mStr() As String
        Dim I As Integer
        '
        If Not ToolStripSave.Enabled Then Exit Sub
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        GridLang.EndEdit()
        '
        Try
            For Each mRow As DataGridViewRow In GridLang.Rows
                I = CInt(mRow.Cells(ColLine.Index).Value)
                mStr = Split(mLines(I), ",")
                If mStr.Length < 6 Then ReDim Preserve mStr(5)
                ' A comma would split the text into another field, so it is left out.
                mStr(3) = Replace(mRow.Cells(ColTH.Index).Value & "", ",", " ")
                mStr(4) = Replace(mRow.Cells(ColEN.Index).Value & "", ",", " ")
                mStr(5) = Replace(mRow.Cells(ColOT.Index).Value & "", ",", " ")
                mLines(I) = Join(mStr, ",")
            Next
            ' Written back as UTF-8, which File.OpenText in every screen reads.
            File.WriteAllLines(mFileName, mLines.ToArray(), New UTF8Encoding(False))
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_language_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
    End Sub

End Class
