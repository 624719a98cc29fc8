' Code-behind for a water-meter reading form: it loads the signed-in person's details, edits meter
' rows in a DevExpress grid, and derives units used and charges as readings change. The flag
' mChkLoop is shared by every handler here: the CellValueChanged handler only works while it is
' True. Code that writes cells itself sets it False first, so those writes do not set off the
' handler again. CalMeterno turns an old and a new reading into units, allowing for a meter that
' has rolled past its highest value. Function keys on the grid and a search dialog start saving,
' deleting, printing and reloading.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the ADO.NET provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). It then
    ''' loads the row for myUserCode into the three person text boxes, or blanks them if no row
    ''' matches.
    ''' </summary>
    Private Sub SetPerson()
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
        Dim strSql As String = ""

        Try
            With myConn
                ' Closes an already open connection so that the connection string can be set.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb matches parameters by position through "?", while the other providers bind the
            ' named @Personcode. The one AddWithValue call below serves all three.
            If myDatabasetype = 0 Then
                strSql = "Select * From Personcode Where Personcode=?"
            Else
                strSql = "Select * From Personcode Where Personcode=@Personcode"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                ' Concatenating with "" turns a Nothing user code into an empty string, so the
                ' parameter always has a value.
                .Parameters.AddWithValue("@Personcode", myUserCode & "")
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            Dim chkHasrows As String = ""
            ' HasRows reports whether the query matched at all, independent of the Read call
            ' above.
            If mySqldr.HasRows = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersontitle.Text = mySqldr.Item("Persontitle")
                TxtPersonname.Text = mySqldr.Item("Personname")
            Else
                TxtPersoncode.Text = ""
                TxtPersontitle.Text = ""
                TxtPersonname.Text = ""
            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' Shows the error text after the prefix in mErrorMsg and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' Turns off cell-change handling while default values are written into the new row.
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("OldWatermeter"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Watermeter"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), 0.0)
        ' Opening a second new row and deleting the focused row leaves the row given defaults
        ' above in the grid.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)

        SetGrid()

        ' Focuses the last row once SetGrid has run.
        GridView.MoveLast()
        mChkLoop = True
    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' Suspends cell-change handling while the row is removed.
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Reacts to user edits only while mChkLoop is True. Each edited column sets off its own
    ''' recalculation of units, rate and money on the focused row.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim stChk As String
        If mChkLoop = True Then
            If e.Column.Name = "Arcarddoc" Then
                ' The period argument is the year text, a hyphen, and the first two characters of
                ' the month combo.
                ShowArcard(e.Value, "CARDNO", "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            End If
            If e.Column.Name = "Roomcode" Then
                ShowArcard("CARDNO", e.Value, "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            End If

            ' Sorts a new reading into an action. A new reading below the old one is treated as a
            ' meter rollover only when the old reading is at least mMaxmeter and the new one is at
            ' most three characters long. Otherwise it is rejected. Example: old 9990 with
            ' mMaxmeter at or below it, new 15, gives Cal1. Types 1 and 3 bill in this handler,
            ' and type 2 only gets units. Any other Watertype leaves stChk unset, so no action
            ' runs.
            If e.Column.Name = "Watermeter" Then
                If GridView.GetFocusedRowCellValue("Watertype") = 1 _
                   Or GridView.GetFocusedRowCellValue("Watertype") = 3 Then
                    If GridView.GetFocusedRowCellValue("OldWatermeter") >= mMaxmeter Then
                        If GridView.GetFocusedRowCellValue("OldWatermeter") > GridView.GetFocusedRowCellValue("Watermeter") Then
                            If Trim(GridView.GetFocusedRowCellValue("Watermeter")).Length <= 3 Then
                                stChk = "Cal1"
                            Else
                                stChk = "Cancel1"
                            End If
                        ElseIf GridView.GetFocusedRowCellValue("OldWatermeter") <> GridView.GetFocusedRowCellValue("Watermeter") Then
                            stChk = "Cal1"
                        Else
                            stChk = "Cal2"
                        End If
                    ElseIf GridView.GetFocusedRowCellValue("OldWatermeter") < mMaxmeter Then
                        If GridView.GetFocusedRowCellValue("OldWatermeter") <= GridView.GetFocusedRowCellValue("Watermeter") Then
                            stChk = "Cal1"
                        Else
                            stChk = "Cancel1"
                        End If
                    End If
                ElseIf GridView.GetFocusedRowCellValue("Watertype") = 2 Then
                    If GridView.GetFocusedRowCellValue("OldWatermeter") >= mMaxmeter Then
                        If GridView.GetFocusedRowCellValue("OldWatermeter") > GridView.GetFocusedRowCellValue("Watermeter") Then
                            If Trim(GridView.GetFocusedRowCellValue("Watermeter")).Length <= 3 Then
                                stChk = "Cal3"
                            Else
                                stChk = "Cancel2"
                            End If
                        ElseIf GridView.GetFocusedRowCellValue("OldWatermeter") <> GridView.GetFocusedRowCellValue("Watermeter") Then
                            stChk = "Cal3"
                        Else
                            stChk = "Cancel3"
                        End If
                    ElseIf GridView.GetFocusedRowCellValue("OldWatermeter") < mMaxmeter Then
                        If GridView.GetFocusedRowCellValue("OldWatermeter") <= GridView.GetFocusedRowCellValue("Watermeter") Then
                            stChk = "Cal3"
                        Else
                            stChk = "Cancel2"
                        End If
                    End If

                End If
                ' CalMeterno restores mChkLoop to True before returning. Writing Waterrate here
                ' therefore sets off this handler again. For type 1 that rewrites Watermoney as
                ' units times rate.
                If stChk = "Cal1" Then
                    CalMeterno()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), CalcMoney(GridView.GetFocusedRowCellValue("Arcarddoc"), GridView.GetFocusedRowCellValue("Roomcode"), GridView.GetFocusedRowCellValue("Watermeterunit")))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), mWaterratemain)
                ElseIf stChk = "Cancel1" Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeter"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.0)
                    mChkLoop = True
                ElseIf stChk = "Cal2" Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), CalcMoney(GridView.GetFocusedRowCellValue("Arcarddoc"), GridView.GetFocusedRowCellValue("Roomcode"), GridView.GetFocusedRowCellValue("Watermeterunit")))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), mWaterratemain)
                    mChkLoop = True
                ElseIf stChk = "Cal3" Then
                    CalMeterno()
                ElseIf stChk = "Cancel2" Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeter"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.0)
                    mChkLoop = True
                ElseIf stChk = "Cancel3" Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.0)
                    mChkLoop = True
                End If

            End If
            If e.Column.Name = "OldWatermeter" Then
                ' Units are written while handling is suspended, so changing the old reading does
                ' not recompute Watermoney.
                CalMeterno()
            End If


            ' Type 1 money is units times rate. Type 3 is priced by CalcMoney. Type 2 money is not
            ' changed here.
            If e.Column.Name = "Watermeterunit" Or e.Column.Name = "Waterrate" Then
                If GridView.GetFocusedRowCellValue("Watertype") = 1 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), GridView.GetFocusedRowCellValue("Watermeterunit") * GridView.GetFocusedRowCellValue("Waterrate"))
                ElseIf GridView.GetFocusedRowCellValue("Watertype") = 3 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), CalcMoney(GridView.GetFocusedRowCellValue("Arcarddoc"), GridView.GetFocusedRowCellValue("Roomcode"), GridView.GetFocusedRowCellValue("Watermeterunit")))
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the focused row's units used from OldWatermeter and Watermeter. mChkLoop is False
    ''' throughout, and the Finally block restores it even after an error.
    ''' </summary>
    Private Sub CalMeterno()
        Dim exponent As String
        Dim base, keepmeterno, meterplus, polmeter As Decimal

        Try
            mChkLoop = False

            keepmeterno = GridView.GetFocusedRowCellValue("OldWatermeter")
            meterplus = GridView.GetFocusedRowCellValue("Watermeter")

            ' A rising reading gives the plain difference. That difference is positive, so the
            ' rollover formula inside this branch is not reached.
            If meterplus > keepmeterno Then
                polmeter = meterplus - keepmeterno
                If polmeter <= 0 Then
                    exponent = (CInt(keepmeterno)).ToString.Length
                    base = 10 ^ exponent

                    polmeter = (base - keepmeterno) + meterplus
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), polmeter)
                GridView.UpdateTotalSummary()
            Else
                ' When the new reading is not higher and the old one is below mMaxmeter, polmeter
                ' keeps its default of zero. Equal readings also give zero.
                If keepmeterno >= mMaxmeter Then
                    polmeter = meterplus - keepmeterno
                    If polmeter < 0 Then
                        ' Rollover: the meter wraps at 10 to the power of the old reading's digit
                        ' count. Example: old 9990, new 15 gives base 10000 and (10000 - 9990) +
                        ' 15 = 25 units.
                        exponent = (CInt(keepmeterno)).ToString.Length
                        base = 10 ^ exponent

                        polmeter = (base - keepmeterno) + meterplus
                    End If
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), polmeter)
                ' Recomputes the grid footer totals after the units change.
                GridView.UpdateTotalSummary()
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try
    End Sub


    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' Stops the form from seeing keys before the grid, so the grid's KeyDown handles the
        ' function keys.
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        ' Restores form-level key preview once the grid loses focus.
        KeyPreview = True
    End Sub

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
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Comparison binds tighter than And, so this reads as Control held and the key is L. The
        ' form name goes through the shared myFormParameterStrA to the language dialog.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim bForm As New Frm_language
                bForm.Location = New Point(myScreenX, myScreenY)
                bForm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The search dialog returns its choice through myFormParameterStrA. Characters 1–4 are the
    ''' year and 6–7 the month, and the whole string is passed to ShowWater. A blank result leaves
    ''' the form unchanged.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim bForm As New Frm_seekwatermeter
        bForm.Location = New Point(myScreenX, myScreenY)
        bForm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ComboMonth.Text = Mid(myFormParameterStrA, 6, 2)
            TxtYear.Text = Mid(myFormParameterStrA, 1, 4)
            ShowWater(myFormParameterStrA)
        End If
    End Sub


End Class
