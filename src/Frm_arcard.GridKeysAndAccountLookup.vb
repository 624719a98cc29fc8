' Handles keyboard shortcuts for the form's grid views and fills the main grid's focused row from
' an account-code lookup. Each grid turns off the form's KeyPreview while it has focus and turns
' it back on when focus leaves, so keys typed in a grid go to that grid's own KeyDown handler
' rather than to the form first. The KeyDown handlers map function keys to save,
' cancel-and-delete, clear, print, close and mode switch, and Ctrl+L to a language dialog. Dialogs
' and this form exchange values through the shared myFormParameterStrA slot, which is read right
' after each modal dialog closes. ShowAcccode builds a connection and command for the configured
' database type, runs one query, and copies the matched account's fields into the focused GridView
' row.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With KeyPreview off, the form no longer receives key events before the focused control, so
    ''' GridView_KeyDown alone reacts to the shortcut keys while this grid is active.
    ''' </summary>
    Private Sub GridView_GotFocus(sender As Object, e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Restores form-level key preview once focus leaves the grid, so other controls again have
    ''' keys seen by the form first.
    ''' </summary>
    Private Sub GridView_LostFocus(sender As Object, e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Each key has its own If test, and KeyCode holds a single key, so one keystroke triggers at
    ''' most one of the function-key actions.
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            ' F3 needs a document number; an empty or whitespace-only TxtArcarddoc only shows the
            ' warning and opens no dialog.
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' The dialog is modal, so the check below runs only after it closes; a non-blank
                ' myFormParameterStrA is then handed to DeleteData, and a blank one means nothing
                ' is deleted.
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        ' F5 and F6 call the same PrintData routine and differ only in the one-letter argument.
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        ' SwitchMode receives the current caption, and its return value becomes the new caption.
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' Comparison binds tighter than And, so this reads as Control held together with the L
        ' key. When myVersion is "SS", Ctrl+L does nothing.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The form's name is stored in the shared slot before the language dialog opens,
                ' so the value is available to Frm_language while it is shown.
                myFormParameterStrA = Me.Name
                Dim md As New Frm_language
                md.Location = New Point(129, 101)
                md.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus pattern as the main grid: preview is off while the water grid has focus.
    ''' </summary>
    Private Sub GridViewWater_GotFocus(sender As Object, e As System.EventArgs) Handles GridViewWater.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewWater_LostFocus(sender As Object, e As System.EventArgs) Handles GridViewWater.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' This handler repeats GridView_KeyDown line for line, so any change to the shortcut keys has
    ''' to be made in every grid's copy.
    ''' </summary>
    Private Sub GridViewWater_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridViewWater.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim md As New Frm_language
                md.Location = New Point(129, 101)
                md.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus pattern for the electric grid.
    ''' </summary>
    Private Sub GridViewElectric_GotFocus(sender As Object, e As System.EventArgs) Handles GridViewElectric.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewElectric_LostFocus(sender As Object, e As System.EventArgs) Handles GridViewElectric.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Duplicate of the main grid's shortcut handler, bound to the electric grid.
    ''' </summary>
    Private Sub GridViewElectric_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridViewElectric.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim md As New Frm_language
                md.Location = New Point(129, 101)
                md.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler names say Mend, but the Handles clauses bind them to GridViewMaintainroom.
    ''' </summary>
    Private Sub GridViewMend_GotFocus(sender As Object, e As System.EventArgs) Handles GridViewMaintainroom.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewMend_LostFocus(sender As Object, e As System.EventArgs) Handles GridViewMaintainroom.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Duplicate shortcut handler, bound to GridViewMaintainroom.
    ''' </summary>
    Private Sub GridViewMend_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridViewMaintainroom.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim md As New Frm_language
                md.Location = New Point(129, 101)
                md.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus pattern for the guest grid.
    ''' </summary>
    Private Sub GridViewGuest_GotFocus(sender As Object, e As System.EventArgs) Handles GridViewGuest.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewGuest_LostFocus(sender As Object, e As System.EventArgs) Handles GridViewGuest.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub GridViewGuest_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridViewGuest.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim md As New Frm_language
                md.Location = New Point(129, 101)
                md.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus pattern for the complaint grid.
    ''' </summary>
    Private Sub GridViewComplaint_GotFocus(sender As Object, e As System.EventArgs) Handles GridViewComplaint.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewComplaint_LostFocus(sender As Object, e As System.EventArgs) Handles GridViewComplaint.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub GridViewComplaint_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridViewComplaint.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim md As New Frm_language
                md.Location = New Point(129, 101)
                md.ShowDialog()
            End If
        End If
    End Sub

    Private Sub GridViewCarddetail_GotFocus(sender As Object, e As System.EventArgs) Handles GridViewCarddetail.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewCarddetail_LostFocus(sender As Object, e As System.EventArgs) Handles GridViewCarddetail.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Unlike the other grid handlers, this one has no Ctrl+L branch, so the language dialog cannot
    ''' be opened from the card-detail grid.
    ''' </summary>
    Private Sub GridViewCarddetail_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridViewCarddetail.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Dim myfrm As Frm_chkcancelcard = New Frm_chkcancelcard
                myfrm.ShowDialog(Me)

                If Trim(myFormParameterStrA).Length > 0 Then
                    DeleteData(myFormParameterStrA)
                End If
            End If
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
    End Sub

    ''' <summary>
    ''' Clears shared slots D, E and F when the form closes. Slot A is not reset here; it is
    ''' reassigned before each use shown above.
    ''' </summary>
    Private Sub Frm_arcard_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        myFormParameterStrD = ""
        myFormParameterStrE = ""
        myFormParameterStrF = ""
    End Sub

    ''' <summary>
    ''' Opens the account-code picker with LbChktype set to "10", the same value as the Paytype
    ''' filter in ShowAcccode. A non-blank myFormParameterStrA after the picker closes is looked up
    ''' and written into the focused row.
    ''' </summary>
    Private Sub RpAcccode_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        Dim frmseekacccode As New Frm_seekacccode

        frmseekacccode.Location = New Point(129, 101)
        frmseekacccode.LbChktype.Text = "10"
        frmseekacccode.ShowDialog(Me)

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowAcccode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Looks up one account in Acccode, limited to Acctype '1' and Paytype '10', and writes its
    ''' fields into GridView's focused row. mChkLoop is false during the lookup and is set true
    ''' again at the end, because the Finally block runs on both the success path and the error
    ''' path.
    ''' </summary>
    Private Sub ShowAcccode(ByVal SeekCode As String)
        Dim sSql As String = ""
        Dim mydr As OleDbDataReader
        Dim mydrSQL As SqlDataReader
        Dim mydrSQLCE As MySqlDataReader
        Dim i As Integer

        mChkLoop = False
        ' myDatabasetype selects the provider: 0 for OleDb, 1 for SQL Server, 2 for MySQL. Any
        ' other value leaves myConn and myCmd as they were before this call.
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
            With myConn
                ' A shared connection that is still open is closed first, because ADO.NET does not
                ' allow ConnectionString to be changed on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb uses a positional ? placeholder while the other providers use the named
            ' @Acccode. One AddWithValue call serves both, because OleDb binds parameters by
            ' position and ignores the name.
            If myDatabasetype = 0 Then
                sSql = "Select * From Acccode Where Acccode=? And Acctype='1' And Paytype='10' "
            Else
                sSql = "Select * From Acccode Where Acccode=@Acccode And Acctype='1' And Paytype='10' "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                ' myCmd was newly created above, so its parameter collection holds only this one
                ' value.
                .Parameters.AddWithValue("@Acccode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' Read is called before HasRows is checked; on a match the first row becomes current,
            ' so Item reads its columns. If several rows match, only the first one is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), mySqldr.Item("Acctype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), mySqldr.Item("Paytype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Quantity is always set to 1, and Price and Sumprice both take Paymoney, so
                ' Sumprice equals Price times one. For example, Paymoney 250 gives Price 250 and
                ' Sumprice 250.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), mySqldr.Item("Taxcalc"))
            Else
                ' When no row matches, the text fields are blanked, quantity stays 1, both prices
                ' become 0, and Taxcalc defaults to "Y".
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
            myConn.Close()
            mChkLoop = True
            ' Exit Sub inside Try still runs the Finally block before the method returns.
            Exit Sub
        Catch ex As Exception
            ' An error from opening, querying or reading shows the provider's message after
            ' mErrorMsg; the focused row keeps whatever values it had.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' The button only forwards to SetGroupdoc.
    ''' </summary>
    Private Sub BtnGroupdoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnGroupdoc.Click
        SetGroupdoc()
    End Sub

End Class
