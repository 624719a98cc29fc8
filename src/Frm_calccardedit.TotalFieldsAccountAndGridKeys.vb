' Event handlers for a calculation card form: leaving the total fields reruns CalcMoney, and grid
' buttons open lookup dialogs that hand results back through the shared myFormParameterStr fields.
' After a code is chosen, ShowAcccode queries the Acccode table through the provider picked by
' myDatabasetype and fills the focused grid row. It then runs GridCalctax and CalcMoney in that
' order. Grid focus toggles the form's KeyPreview, and the grid's KeyDown maps function keys to
' save, delete, clear, print, close and title-mode actions.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components

Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

#Region "EVENT COMPONENTS"

    Private Sub TxtTotalreducepercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        ' A zero percentage also clears the money discount, so CalcMoney then runs with no total
        ' discount of either kind.
        If TxtTotalreducepercent.Value = 0 Then
            TxtTotalreducemoney.Value = 0
        End If
        CalcMoney()
    End Sub

    Private Sub TxtTotalreducemoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        CalcMoney()
    End Sub

    Private Sub TxtTotalinsure_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        CalcMoney()
    End Sub

    Private Sub TxtTotalamount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalamount.Leave
        CalcMoney()
    End Sub

    Private Sub TxtTotalreserve_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        CalcMoney()
    End Sub

    Private Sub TxtTotaldepositmoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        CalcMoney()
    End Sub

    Private Sub RpAcccode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        Dim seekform As New Frm_seekacccode
        seekform.Location = New System.Drawing.Point(129, 101)
        ' The label text passes "10" to the lookup dialog, the same value ShowAcccode uses as its
        ' Paytype filter.
        seekform.LbChktype.Text = "10"
        seekform.ShowDialog(Me)
        ' The dialog returns its choice in the shared myFormParameterStrA, and a blank or
        ' whitespace value means nothing was picked.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowAcccode(myFormParameterStrA)
        End If
    End Sub

    Private Sub ShowAcccode(ByVal SeekCode As String)
        ' mChkLoop is False while the row is rewritten, and the Finally block sets it back to True
        ' whether the lookup succeeds or fails.
        mChkLoop = False

        ' Provider choice is 0 for OleDb, 1 for SQL Server and 2 for MySQL; any other value reuses
        ' whatever myConn and myCmd already hold.
        If myDatabasetype = 0 Then
            myConn = New OleDbConnection
            myCmd = New OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySqlConnection
            myCmd = New MySqlCommand
        End If

        Dim mySql As String = ""
        Dim myDtr1 As OleDbDataReader
        Dim myDtr2 As SqlClient.SqlDataReader
        Dim myDtr As MySqlDataReader
        Dim SeekRecord As Integer
        Dim CodeParam As String

        Try
            With myConn
                ' An ADO.NET connection string can't be changed while the connection is open, so
                ' an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The focused row handle is saved before any cell is written, so GridCalctax later
            ' works on that same row.
            SeekRecord = GridView.FocusedRowHandle
            If myDatabasetype = 0 Then
                ' OleDb binds "?" markers by position and ignores the parameter name, while the
                ' other providers bind by the name @Acccode.
                CodeParam = "?"
            Else
                CodeParam = "@Acccode"
            End If
            mySql = "Select * From Acccode Where Acccode=" & CodeParam & " " & _
                "And Acctype='1' " & _
                " And Paytype='10' "

            With myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Acccode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Only one Read is done, so only the first matching account row is used.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), mySqldr.Item("Acctype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), mySqldr.Item("Paytype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))

                ' A found account puts one unit on the row at its Paymoney price; for example,
                ' Paymoney 250 gives Price 250 and Sumprice 250.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), mySqldr.Item("Taxcalc"))
            Else
                ' With no match the row is blanked, keeps quantity 1 and price 0, and is marked
                ' taxable with "Y".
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
            ' Tax is worked out for the saved row before CalcMoney rebuilds the form totals from
            ' it.
            GridCalctax(SeekRecord)

            Call CalcMoney()
            myConn.Close()
            mChkLoop = True

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try

    End Sub


    Private Sub RpReduce_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduce.ButtonClick
        Dim Seekform As New Frm_calcreduce
        Seekform.Location = New System.Drawing.Point(159, 101)
        ' A positive item percentage opens the discount dialog in percent mode, with "%" in
        ' myFormParameterStrC; otherwise it opens in money mode with "$".
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            Seekform.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            Seekform.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myFormParameterStrC = "$"
        End If
        ' The row's Sumprice is passed as the base amount that the discount applies to.
        Seekform.TxtAmount.Value = GridView.GetFocusedRowCellValue("Sumprice")
        Seekform.ShowDialog(Me)
        ' The dialog returns the money discount in StrA and the percentage in StrB, and both are
        ' written so the row keeps the pair together.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        ' Form key preview stays off here, the same state used while the grid has focus.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Key preview is turned off while the grid has focus and back on when the grid loses it.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub


    ''' <summary>
    ''' Each key is tested on its own: F5 prints with "P", F6 with "D", and F12 rewrites the form
    ''' title through SwitchMode.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        Dim Langform As Frm_language
        If e.KeyCode = Keys.F2 Then
            Call SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            Call DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        If e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language form unless myVersion is "SS", and the form's name goes to
            ' it through myFormParameterStrA.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Langform = New Frm_language
                Langform.Location = New System.Drawing.Point(129, 101)
                Langform.ShowDialog()
            End If
        End If
    End Sub

#End Region


End Class
