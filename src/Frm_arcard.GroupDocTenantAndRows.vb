' Loads document groups from the Groupdoc table into a combo box and reads the chosen code back
' out. It looks up customer records in Arcode to fill either the focused guest grid row or the
' document-holder text boxes, and adds or deletes rows in the guest and item grids. Each database
' routine builds its connection and command for the provider picked by myDatabasetype (0 OleDb, 1
' SqlClient, 2 MySql), opens it with myStrConn, reads through the shared reader mySqldr, then
' closes both. The lookup buttons expect Frm_seekarcode to leave the chosen code in
' myFormParameterStrA once its dialog returns.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub SetGroupdoc()
        Dim SqlStr As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                'ตรวจสอบการเปิดฐานข้อมูล...ก่อนใช้งาน
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Rows come back sorted by group code, so the combo lists them in code order after the
            ' blank entry.
            SqlStr = "Select * From Groupdoc Order by Groupdoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboGroupdoc.Items.Clear()
            ' A blank first entry lets the combo show no group; selecting index 0 below makes that
            ' blank entry the starting choice.
            ComboGroupdoc.Items.Add("")
            ' ย้ายตำแหน่งตัวชี้เร๊คคอร์ดให้ชี้ไปยังเร๊คคอร์ดถัดไป
            Do While mySqldr.Read
                ' Each entry is "code = description"; GetGroupdoc depends on this exact format, a
                ' single space on each side of the equals sign, to recover the code.
                ComboGroupdoc.Items.Add(mySqldr("Groupdoc") & " = " & mySqldr("Groupdocdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboGroupdoc.Items.Count > 0 Then
                ComboGroupdoc.SelectedIndex = 0
            End If
        Catch ex As System.Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Scans backwards from the second-to-last character to the first, overwriting the result at
    ''' every "=" found, so the final value is the text before the leftmost "=" minus its trailing
    ''' space; e.g. "A01 = Sales" has "=" at position 5 and yields Mid(text, 1, 3) = "A01". Blank
    ''' text or text without "=" returns "".
    ''' </summary>
    Public Function GetGroupdoc() As String
        Dim IntX As Integer = 0
        GetGroupdoc = ""
        For IntX = ComboGroupdoc.Text.Length - 1 To 1 Step -1
            If Mid(ComboGroupdoc.Text, IntX, 1) = "=" Then
                GetGroupdoc = Mid(ComboGroupdoc.Text, 1, IntX - 2)
            End If
        Next
    End Function

    ''' <summary>
    ''' The grid button picks a customer through the search dialog and copies it into the focused
    ''' guest row ("G" mode).
    ''' </summary>
    Private Sub RpArcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpArcode.ButtonClick
        Dim obj As New Frm_seekarcode
        obj.Location = New Point(129, 101)
        obj.ShowDialog(Me)
        ' A blank parameter after the dialog closes means no code to look up, so the row is left
        ' as it was.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcode(myFormParameterStrA, "G")
        End If
    End Sub

    ''' <summary>
    ''' Same search dialog, but the result fills the document-holder text boxes ("D" mode).
    ''' </summary>
    Private Sub BtnDoccode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDoccode.Click
        Dim obj As New Frm_seekarcode
        obj.Location = New Point(129, 101)
        obj.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcode(myFormParameterStrA, "D")
        End If
    End Sub

    ''' <summary>
    ''' Typing a code and leaving the box runs the same lookup, which also rewrites the box with the
    ''' code as stored.
    ''' </summary>
    Private Sub TxtDoccode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDoccode.Leave
        If Trim(TxtDoccode.Text).Length > 0 Then
            ShowArcode(TxtDoccode.Text, "D")
        End If
    End Sub

    ''' <summary>
    ''' SeekCode is the customer code to find; mChktype "G" writes into the focused guest grid row,
    ''' and any other value writes into the document text boxes and combos. mChkLoop stays False
    ''' while the values are being written.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekCode As String, ByVal mChktype As String)
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim SqlStr As String = ""
        Try
            With myConn
                ' ตรวจสอบการเปิดฐานข้อมูล...ก่อนใช้งาน
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional "?" placeholders, so the parameter name added below has no
            ' effect there and the value binds by position; SqlClient and MySql match @Arcode by
            ' name.
            If myDatabasetype = 0 Then
                SqlStr = "Select * From Arcode Where Arcode=? "
            Else
                SqlStr = "Select * From Arcode Where Arcode=@Arcode "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                ' The command is new on each call, so its parameter list holds only this one
                ' value.
                .Parameters.AddWithValue("@Arcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching record is used; when nothing matches, HasRows is False and
            ' no field changes.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If mChktype = "G" Then
                    ' The guest grid takes only contact columns, while the text-box branch also
                    ' copies address, identity and branch data.
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arcode"), mySqldr("Arcode"))
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Artitle"), mySqldr("Artitle"))
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arname"), mySqldr("Arname"))
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arnickname"), mySqldr("Arnickname"))
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Artel"), mySqldr("Artel"))
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arfax"), mySqldr("Arfax"))
                    GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Aremail"), mySqldr("Aremail"))
                Else
                    TxtDoccode.Text = mySqldr("Arcode")
                    TxtDoctitle.Text = mySqldr("Artitle")
                    TxtDocname.Text = mySqldr("Arname")
                    TxtDocaddr1.Text = mySqldr("Araddr1")
                    TxtDocaddr2.Text = mySqldr("Araddr2")
                    TxtDoctel.Text = mySqldr("Artel")
                    TxtDocfax.Text = mySqldr("Arfax")
                    TxtDocemail.Text = mySqldr("Aremail")
                    TxtDocwebsite.Text = mySqldr("Arwebsite")
                    TxtDocidcard.Text = mySqldr("Aridcard")
                    TxtDocvisa.Text = mySqldr("Arvisa")
                    TxtDocpassport.Text = mySqldr("Arpassport")
                    TxtDocbirthday.Text = mySqldr("Arbirthday")
                    TxtDocbranchcode.Text = mySqldr("Arbranchcode")
                    ComboNationcode.Text = mySqldr("Nationcode")
                    ComboOcccode.Text = mySqldr("Occcode")
                End If
            End If
            mySqldr.Close()
            myConn.Close()
            ' mChkLoop is also reset in Finally, so it returns to True whether the lookup succeeds
            ' or fails.
            mChkLoop = True
        Catch ex As System.Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub BtnaddrowGuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnaddrowGuest.Click
        ' The first AddNewRow opens a new row and its cells are set to blanks; the second
        ' AddNewRow posts that row and opens another, which DeleteRow removes, leaving one
        ' committed blank row.
        GridViewGuest.AddNewRow()
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arcode"), "")
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Artitle"), "")
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arname"), "")
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arnickname"), "")
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Artel"), "")
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Arfax"), "")
        GridViewGuest.SetFocusedRowCellValue(GridViewGuest.Columns("Aremail"), "")
        GridViewGuest.AddNewRow()
        GridViewGuest.DeleteRow(GridViewGuest.FocusedRowHandle)
    End Sub

    Private Sub BtnDeleterowGuest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDeleterowGuest.Click
        ' Deletes the focused guest row without asking for confirmation.
        GridViewGuest.DeleteRow(GridViewGuest.FocusedRowHandle)
    End Sub

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' mChkLoop is False while the default values are written into the new item row.
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
        ' New items start with Acctype "1", Paytype "10", zero quantity and prices, and Taxcalc
        ' "Y".
        GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "10")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
        ' Same add, post and discard sequence as the guest grid, so one defaulted item row
        ' remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' Removes the focused item row without confirmation.
        GridView.DeleteRow(GridView.FocusedRowHandle)
    End Sub
End Class
