' Fills the focused billing grid row from an account-code lookup, loads a book's details into
' header labels, edits a row's reduction through a dialog, and maps shortcut keys on the grid to
' form actions. Each lookup picks an OleDb, SqlClient or MySql connection and command by
' myDatabasetype, opens it from myStrConn, runs one parameterized query and uses only the first
' row read. Dialogs hand results back through the shared myFormParameterStrA/B/C fields, which are
' read after ShowDialog returns. KeyPreview is switched off while the grid has focus, so the
' grid's own KeyDown handles the shortcuts there.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up SeekCode among Acccode rows with Acctype '1' and Paytype '10'. A match is copied
    ''' into the focused row; otherwise the row is blanked with zero prices and Taxcalc "Y". Either
    ''' way the row's tax and the totals are then recalculated.
    ''' </summary>
    Private Sub ShowAcccode(ByVal SeekCode As String)
        Dim mySQL As String = ""
        Dim I As Integer
        ' mChkLoop is False while the row is being written, and the Finally block sets it True
        ' again after both success and error.
        mChkLoop = False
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
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' The row handle is captured before the cell writes, so GridCalctax works on the row
            ' that was just filled.
            I = GridView.FocusedRowHandle
            ' OleDb binds "?" markers by position and ignores the parameter name, while SqlClient
            ' and MySql bind by the name "@SeekCode". This is why one parameter object serves all
            ' three providers.
            Dim mPlaceholder As String = If(myDatabasetype = 0, "?", "@SeekCode")
            mySQL = "Select * From Acccode Where Acccode=" & mPlaceholder & " And Acctype='1' " & " And Paytype='10' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                ' CreateParameter returns a provider-specific parameter, and holding it as Object
                ' lets the same late-bound code set it for any provider.
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@SeekCode"
                mParam.Value = SeekCode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Read runs before HasRows is checked, so only the first matching row is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), mySqldr.Item("Acctype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), mySqldr.Item("Paytype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Example: a match with Paymoney 250 gives Quan 1, Price 250 and Sumprice 250
                ' before GridCalctax and CalcMoney run.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), mySqldr.Item("Taxcalc"))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
            End If
            mySqldr.Close()

            GridCalctax(I)
            CalcMoney()

            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' On error, cells already written keep their values and the tax and total
            ' recalculation is skipped.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Preloads the reduction dialog from the focused row. A Reduceitempercent above zero is shown
    ''' with mode "%" in myFormParameterStrC; otherwise Reduceitemmoney is shown with mode "$".
    ''' Sumprice is passed as the base amount.
    ''' </summary>
    Private Sub RpReduce_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduce.ButtonClick
        Dim Frm_calcreduce As New Frm_calcreduce
        With Frm_calcreduce
            .Location = New Point(159, 101)
            If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
                .Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
                myFormParameterStrC = "%"
            Else
                .Calc.Text = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                myFormParameterStrC = "$"
            End If
            .TxtAmount.Value = GridView.GetFocusedRowCellValue("Sumprice")
            .ShowDialog(Me)
            ' The dialog returns the money in myFormParameterStrA and the percent in
            ' myFormParameterStrB. An empty A leaves the row unchanged, and whenever A is filled
            ' both values go through CDec, so both must be numeric.
            If myFormParameterStrA.Length > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
            End If
        End With
        ' Restores the KeyPreview state that is used while the grid has focus.
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Shows the book search dialog and loads the chosen code when it returns non-blank text. The
    ''' value is passed on untrimmed.
    ''' </summary>
    Private Sub BtnAddbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddbook.Click
        Dim Frm_seekbookcode As New Frm_seekbookcode
        With Frm_seekbookcode
            .Location = New Point(129, 101)
            .ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then ShowBookcode(myFormParameterStrA)
            End With
    End Sub
    ''' <summary>
    ''' Fills the four book labels from the first Bookcode row found, or clears them when no row
    ''' comes back. An empty SeekCode drops the Where clause, so the lowest code in Bookcode order
    ''' is shown.
    ''' </summary>
    Private Sub ShowBookcode(ByVal SeekCode As String)
        Dim mySQL As String = ""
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
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            Dim mPlaceholder As String = If(myDatabasetype = 0, "?", "@SeekCode")
            mySQL = "Select * From Bookcode "
            If SeekCode.Length > 0 Then mySQL = mySQL & " Where Bookcode=" & mPlaceholder & " "
            mySQL = mySQL & " Order by Bookcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                ' The parameter is added under the same test as the Where clause, so placeholders
                ' and parameters always match in count.
                If SeekCode.Length > 0 Then
                    Dim mParam As Object = .CreateParameter()
                    mParam.ParameterName = "@SeekCode"
                    mParam.Value = SeekCode
                    .Parameters.Add(mParam)
                End If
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
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Turns KeyPreview back on once the grid loses focus, so form-level key handling resumes.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' While the grid has focus: F2 saves, F3 deletes, F4 clears, F5 and F6 call PrintData with "P"
    ''' and "D", F9 closes the form and F12 replaces the caption through SwitchMode.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' "=" binds tighter than "And", so this is Ctrl together with L. The language dialog is
        ' skipped when myVersion is "SS" and otherwise receives the form name in
        ' myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim Frm_language As New Frm_language
            With Frm_language
                .Location = New Point(129, 101)
                .ShowDialog()
            End With
        End If
    End Sub
End Class
