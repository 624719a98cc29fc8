' This part of the form looks up a billing account code and fills the focused grid row with its
' description, type, price and tax flag, then recalculates tax and totals. It also picks a book
' code through a lookup dialog and shows its fields in labels, and runs a discount dialog for the
' focused row. Function keys pressed in the grid are routed to save, delete, clear, print, close
' and mode switch. Both lookups build a connection and command for the provider chosen by
' myDatabasetype, open with myStrConn, read one row and close. Dialogs return results through the
' shared myFormParameterStr fields, which are read right after ShowDialog returns.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Drawing.Graphics
Imports DevExpress.XtraGrid

Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkLoop is held False while the focused row is rewritten, and the Finally block sets it
    ''' back to True on every exit path, including errors.
    ''' </summary>
    Private Sub ShowAcccode(ByVal SeekCode As String)
        mChkLoop = False
        ' myDatabasetype 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL. The connection
        ' and command are recreated on each call.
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
        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim RecIdx As Integer
            RecIdx = GridView.FocusedRowHandle
            ' OleDb binds parameters by position with "?", so the parameter name only matters for
            ' SqlClient and MySQL. The same "@SeekCode" name is added in every case.
            Dim ParamName As String = If(myDatabasetype = 0, "?", "@SeekCode")
            ' A code only matches if its Acctype is '1' and its Paytype is '10'. Any other code
            ' falls through to the branch that blanks the row.
            strSql = "Select * From Acccode Where Acccode=" & ParamName & " And Acctype='1' "
            strSql = strSql & " And Paytype='10' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first matching row is used. HasRows then decides
            ' which branch runs.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Acctype"), mySqldr.Item("Acctype"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Paytype"), mySqldr.Item("Paytype"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Usecount"), mySqldr.Item("Usecount"))
                ' Quantity is always reset to 1, so Price and Sumprice both take Paymoney. For
                ' example, a Paymoney of 250 gives a Price of 250 and a Sumprice of 250.
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Price"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Sumprice"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Taxcalc"), mySqldr.Item("Taxcalc"))
            Else
                ' When no code matches, the row is cleared to empty text with a zero price, and
                ' Taxcalc defaults to "Y".
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Price"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Sumprice"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Taxcalc"), "Y")
            End If
            mySqldr.Close()
            ' RecIdx was captured before the query, so GridCalctax works on the row that had focus
            ' when the lookup began. CalcMoney then refreshes the totals.
            GridCalctax(RecIdx)
            CalcMoney()
            myConn.Close()
            mChkLoop = True
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' A row's discount is held either as a percent or as an amount. A percent above zero takes
    ''' precedence, and myFormParameterStrC tells the dialog which mode ("%" or "$") it is opened
    ''' in.
    ''' </summary>
    Private Sub RpReduce_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduce.ButtonClick
        Dim FrmSub As New Frm_calcreduce
        With FrmSub
            .Location = New Point(159, 101)
        End With
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            FrmSub.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            FrmSub.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myFormParameterStrC = "$"
        End If
        ' The dialog's base amount is the row's gross value. For example, a Price of 120 and a
        ' Quan of 3 give 360.
        FrmSub.TxtAmount.Value = GridView.GetFocusedRowCellValue("Price") * GridView.GetFocusedRowCellValue("Quan")
        FrmSub.ShowDialog(Me)
        FrmSub.Dispose()
        ' The dialog returns the money value in myFormParameterStrA and the percent in
        ' myFormParameterStrB. An empty StrA leaves the row unchanged; otherwise both cells are
        ' written together.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        ' KeyPreview is turned back off, as it is whenever the grid has focus.
        KeyPreview = False
    End Sub

    Private Sub BtnAddbook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddbook.Click
        Dim FrmSub As New Frm_seekbookcode
        With FrmSub
            .Location = New Point(129, 101)
        End With
        FrmSub.ShowDialog(Me)
        FrmSub.Dispose()
        ' A blank or whitespace-only selection from the dialog leaves the book labels as they
        ' were.
        If Trim(myFormParameterStrA).Length > 0 Then ShowBookcode(myFormParameterStrA)
    End Sub

    ''' <summary>
    ''' An empty SeekCode drops the Where clause, so every book is read in Bookcode order and only
    ''' the first row is shown.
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
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim ParamName As String = If(myDatabasetype = 0, "?", "@SeekCode")
            strSql = "Select * From Bookcode "
            If SeekCode.Length > 0 Then
                strSql = strSql & " Where Bookcode=" & ParamName & " "
            End If
            strSql = strSql & " Order by Bookcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                If SeekCode.Length > 0 Then .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' When no book matches, all four labels are cleared.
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

    ''' <summary>
    ''' With KeyPreview off, the form does not handle keys ahead of the grid, so GridView_KeyDown
    ''' receives the function keys.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Leaving the grid restores form-level key preview for the other controls.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Each key is tested independently, so exactly one action runs per keystroke. F5 passes "P"
    ''' and F6 passes "D" to the same print routine.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            ' The window title is replaced by whatever SwitchMode returns for the current title.
            Me.Text = SwitchMode(Me.Text)
        End If
        ' In VB "=" binds tighter than "And", so this reads as Control held And KeyCode equal to
        ' L. The form's Name is passed to the language dialog through myFormParameterStrA, and the
        ' dialog is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmSub As New Frm_language
                With FrmSub
                    .Location = New Point(129, 101)
                End With
                FrmSub.ShowDialog()
            End If
        End If
    End Sub

End Class
