' Drives the data-entry grid of an electricity meter reading form: it loads the signed-in user's
' person record, adds and removes reading rows, and turns old and new meter readings into units
' used and a charge. Any edit to a reading, card or room cell goes through
' GridView_CellValueChanged. That handler picks a case from Electrictype, mMaxmeter and the two
' readings, then calls CalMeterno, CalcMoney or ShowArcard. The shared flag mChkLoop is switched
' off around most programmatic cell writes so that the handler does not react to them. The grid's
' KeyDown provides the form's function-key shortcuts while KeyPreview is off, and the seek dialog
' passes its selection back through myFormParameterStrA.
Imports System.Math
Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the ADO.NET provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). It then
    ''' fills the person code, title and name boxes from the Personcode row matching myUserCode, or
    ''' blanks all three when no row matches.
    ''' </summary>
    Private Sub SetPerson()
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
        Dim mSql As String = ""
        Dim pStrCrlf As String
        Dim pParam As Object
        Try
            With myConn
                ' ADO.NET lets ConnectionString be reassigned only on a closed connection, so an
                ' open one is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Personcode Where Personcode=@Personcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' The parameter comes from the command itself, so its type matches whichever
                ' provider was chosen above.
                pParam = .CreateParameter()
                pParam.ParameterName = "@Personcode"
                pParam.Value = myUserCode
                .Parameters.Add(pParam)
                mySqldr = .ExecuteReader
            End With
            ' Read positions the reader on the first row before the Item lookups; if several rows
            ' match, only the first is shown.
            mySqldr.Read()
            pStrCrlf = ""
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
            ' Any failure in opening, querying or reading is shown to the user and leaves the text
            ' boxes as they were.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' With mChkLoop off, writing the default cell values does not trigger the calculation
        ' logic in CellValueChanged.
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("OldElectricmeter"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)
        ' Starting a second new row and deleting it keeps the first row with its defaults and
        ' drops the extra empty one.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)

        ' The grid is reconfigured first; MoveLast then leaves focus on the row just added.
        SetGrid()
        GridView.MoveLast()

        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Deleting with mChkLoop off keeps the change handler from recalculating for the row that
        ' takes focus.
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Does nothing while mChkLoop is False, so programmatic writes made with the flag off are
    ''' ignored here.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mEventStatus As String
        If mChkLoop = True Then
            If e.Column.Name = "Arcarddoc" Then
                ' The period passed on is the year text, a hyphen and the first two characters of
                ' the month combo. BtnSeek_Click reads back this same layout.
                ShowArcard(e.Value, "CARDNO", "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            End If
            If e.Column.Name = "Roomcode" Then
                ShowArcard("CARDNO", e.Value, "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            End If
            If e.Column.Name = "Electricmeter" Then
                ' Type 1 and type 3 rows share the Cal1/Cal2/Cancel1 outcomes, and type 2 uses
                ' Cal3/Cancel2/Cancel3. For any other type no outcome is set and no branch below
                ' runs.
                If GridView.GetFocusedRowCellValue("Electrictype") = 1 Or GridView.GetFocusedRowCellValue("Electrictype") = 3 Then
                    If GridView.GetFocusedRowCellValue("OldElectricmeter") >= mMaxmeter Then '1 หรือ 3
                        If (GridView.GetFocusedRowCellValue("OldElectricmeter") > GridView.GetFocusedRowCellValue("Electricmeter")) Then
                            ' A new reading below the old one is accepted as a wrap-around only
                            ' when its text is at most three characters. For example, old 9950 and
                            ' new 12 is accepted, while new 1200 is rejected.
                            If (Trim(CStr(GridView.GetFocusedRowCellValue("Electricmeter"))).Length <= 3) Then
                                mEventStatus = "Cal1"
                            Else
                                mEventStatus = "Cancel1"
                            End If
                        Else
                            If GridView.GetFocusedRowCellValue("OldElectricmeter") <> GridView.GetFocusedRowCellValue("Electricmeter") Then
                                mEventStatus = "Cal1"
                            Else
                                mEventStatus = "Cal2"
                            End If
                        End If
                    Else
                        If GridView.GetFocusedRowCellValue("OldElectricmeter") < mMaxmeter Then 'ครั้งแรก เคยเก็บหน่วยเก่า 3 หลัก แล้วเปลี่ยนเป็น 4 หลัก
                            ' When the old reading is below mMaxmeter, there is no wrap-around
                            ' case: a new reading lower than the old one is always rejected.
                            If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
                                mEventStatus = "Cal1"
                            Else
                                mEventStatus = "Cancel1"
                            End If
                        End If
                    End If
                Else
                    If GridView.GetFocusedRowCellValue("Electrictype") = 2 Then '  32146  >  38763
                        ' Same tests as types 1 and 3, except that equal readings give Cancel3
                        ' instead of Cal2.
                        If GridView.GetFocusedRowCellValue("OldElectricmeter") >= mMaxmeter Then
                            If (GridView.GetFocusedRowCellValue("OldElectricmeter") > GridView.GetFocusedRowCellValue("Electricmeter")) Then
                                If (Trim(CStr(GridView.GetFocusedRowCellValue("Electricmeter"))).Length <= 3) Then
                                    mEventStatus = "Cal3"
                                Else
                                    mEventStatus = "Cancel2"
                                End If
                            Else
                                If GridView.GetFocusedRowCellValue("OldElectricmeter") <> GridView.GetFocusedRowCellValue("Electricmeter") Then
                                    mEventStatus = "Cal3"
                                Else
                                    mEventStatus = "Cancel3"
                                End If
                            End If
                        Else
                            If GridView.GetFocusedRowCellValue("OldElectricmeter") < mMaxmeter Then 'ครั้งแรก เคยเก็บหน่วยเก่า 3 หลัก แล้วเปลี่ยนเป็น 4 หลัก
                                If GridView.GetFocusedRowCellValue("OldElectricmeter") <= GridView.GetFocusedRowCellValue("Electricmeter") Then
                                    mEventStatus = "Cal3"
                                Else
                                    mEventStatus = "Cancel2"
                                End If
                            End If
                        End If

                    End If

                End If
                If mEventStatus = "Cal1" Then ' เลขมิเตอร์ก่อนใช้ครบชุด 32146 เลขมิเตอร์ครั้งก่อน = 38763
                    ' CalMeterno fills Electricmeterunit first, so CalcMoney receives the units
                    ' just computed.
                    CalMeterno()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), CalcMoney(GridView.GetFocusedRowCellValue("Arcarddoc"), GridView.GetFocusedRowCellValue("Roomcode"), GridView.GetFocusedRowCellValue("Electricmeterunit")))
                    ' mChkLoop is True again after CalMeterno, so this rate write can re-enter the
                    ' handler's unit/rate branch below. For type 1 that branch recomputes money as
                    ' units times rate.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), mElectricratemain)
                ElseIf mEventStatus = "Cancel1" Then
                    ' Rejected reading: the warning is shown, then the reading, units, money and
                    ' rate are zeroed without re-entering this handler.
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                    mChkLoop = True
                ElseIf mEventStatus = "Cal2" Then 'เลขมิเตอร์ก่อนใช้ครบชุด 32146 เลขมิเตอร์ครั้งก่อน = 38763
                    ' Equal readings: units become 0, and the charge comes from CalcMoney with
                    ' those zero units at the main rate.
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), CalcMoney(GridView.GetFocusedRowCellValue("Arcarddoc"), GridView.GetFocusedRowCellValue("Roomcode"), GridView.GetFocusedRowCellValue("Electricmeterunit")))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), mElectricratemain)
                    mChkLoop = True
                ElseIf mEventStatus = "Cal3" Then  ' ยังไม่ใช้ถึงชุด
                    ' Type 2 rows get only their units recomputed; no money or rate is written
                    ' here.
                    CalMeterno()
                ElseIf mEventStatus = "Cancel2" Then 'เลขกิโล  43763  เลขมิเตอร์ครั้งก่อน 37898
                    ' Unlike Cancel1, the money cell is left unchanged here.
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                    mChkLoop = True

                ElseIf mEventStatus = "Cancel3" Then
                    ' Equal type 2 readings zero the units and rate without a warning.
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                    mChkLoop = True
                End If

            End If
            If e.Column.Name = "OldElectricmeter" Then
                ' Changing the old reading recomputes units only. Money is then refreshed only if
                ' the unit write reaches the unit branch below, which CalMeterno prevents by
                ' turning mChkLoop off.
                CalMeterno()
            End If

            ' Type 1 charges are units times rate, type 3 charges come from CalcMoney, and type 2
            ' charges are not recomputed here.
            If e.Column.Name = "Electricmeterunit" Or e.Column.Name = "Electricrate" Then
                If GridView.GetFocusedRowCellValue("Electrictype") = 1 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), GridView.GetFocusedRowCellValue("Electricmeterunit") * GridView.GetFocusedRowCellValue("Electricrate"))
                ElseIf GridView.GetFocusedRowCellValue("Electrictype") = 3 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), CalcMoney(GridView.GetFocusedRowCellValue("Arcarddoc"), GridView.GetFocusedRowCellValue("Roomcode"), GridView.GetFocusedRowCellValue("Electricmeterunit")))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the focused row's units used, derived from its old and new readings, with mChkLoop
    ''' off so the write does not re-enter the change handler.
    ''' </summary>
    Private Sub CalMeterno()
        Dim mBase As Decimal
        Dim mOldElectricmeter, mElectricmeter, mElectricmeterunit As Decimal
        Dim mCurrentdigit As String
        Try
            mChkLoop = False
            mOldElectricmeter = GridView.GetFocusedRowCellValue("OldElectricmeter")
            mElectricmeter = GridView.GetFocusedRowCellValue("Electricmeter")
            ' This plain difference is what gets written unless the wrap-around rule below
            ' replaces it. When the old reading is below mMaxmeter it can be zero or negative.
            mElectricmeterunit = mElectricmeter - mOldElectricmeter
            If mElectricmeter > mOldElectricmeter Then
                mElectricmeterunit = mElectricmeter - mOldElectricmeter
                If mElectricmeterunit <= 0.0 Then
                    mCurrentdigit = CType(CType(mOldElectricmeter, Integer), String).Length
                    mBase = 10 ^ CDbl(mCurrentdigit)
                    mElectricmeterunit = (mBase - mOldElectricmeter) + mElectricmeter
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), mElectricmeterunit)
                GridView.UpdateTotalSummary()
            Else
                ' A lower new reading counts as a wrap-around only when the old reading is at or
                ' above mMaxmeter.
                If mOldElectricmeter >= mMaxmeter Then
                    mElectricmeterunit = mElectricmeter - mOldElectricmeter
                    If mElectricmeterunit < 0.0 Then 'hard disk 99994 + 1
                        ' The wrap base is 10 raised to the number of digits in the old reading.
                        ' For example, old 9870 and new 25 give base 10000 and units (10000 -
                        ' 9870) + 25 = 155.
                        mCurrentdigit = CType(CType(mOldElectricmeter, Integer), String).Length
                        mBase = 10 ^ CDbl(mCurrentdigit)
                        mElectricmeterunit = (mBase - mOldElectricmeter) + mElectricmeter
                    End If
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), mElectricmeterunit)
                GridView.UpdateTotalSummary()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            ' Runs even after the Catch's Exit Sub, so an error cannot leave the change handler
            ' switched off.
            mChkLoop = True
        End Try
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' While the grid has focus, the form stops previewing keys, and the grid's KeyDown below
        ' handles the shortcuts instead; LostFocus turns previewing back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' Function keys map to the form's actions: F2 saves, F3 deletes, F4 clears, F5 and F6 call
        ' PrintData with two different modes, F9 closes, and F12 switches the title mode.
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
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = myModule.SwitchMode(Me.Text)
        End If
        If (e.Control = True And e.KeyCode = Keys.L) Then
            ' The language dialog gets this form's name through the shared myFormParameterStrA,
            ' and it is not offered when myVersion is "SS".
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmLanguage As New Frm_language
                FrmLanguage.Location = New Point(myScreenX, myScreenY)
                FrmLanguage.ShowDialog()
            End If
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim FrmSeek As New Frm_seekelectricmeter
        FrmSeek.Location = New Point(myScreenX, myScreenY)
        ' The seek dialog is modal. Its selection is read from the shared myFormParameterStrA
        ' afterwards, and a blank value loads nothing.
        FrmSeek.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ' Expects the year in characters 1–4 and the month in characters 6–7, matching the
            ' year-hyphen-month period built in the change handler. The whole string is passed on
            ' to ShowElectric.
            ComboMonth.Text = Mid(myFormParameterStrA, 6, 2)
            TxtYear.Text = Mid(myFormParameterStrA, 1, 4)
            ShowElectric(myFormParameterStrA)
        End If
    End Sub
End Class
