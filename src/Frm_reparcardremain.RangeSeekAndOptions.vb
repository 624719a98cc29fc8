' A filter form for a report, where ten mutually exclusive radio buttons choose which fields can
' be edited. Each CheckedChanged handler sets the visibility of every label, text box, combo box
' and seek button it touches, clears the begin/end text and the condition value, and resets the
' progress bar. The two seek buttons read the same radio buttons to choose a modal lookup dialog.
' After that dialog closes, they copy the shared value myFormParameterStrA into TxtBegin or
' TxtEnd. ComboMonthacc_SelectedIndexChanged repeats the year-visibility rule from RadioButton09's
' handler, so the year fields follow later changes to ComboMonthacc.
Partial Public Class Frm_reparcardremain
    Inherits System.Windows.Forms.Form

#Region "Close"
    ''' <summary>
    ''' Calling Me.Close runs the form's normal closing sequence, the same as the window's close
    ''' box.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Search"

#Region "Arcard"
    ''' <summary>
    ''' Chooses the lookup dialog from the checked radio button and fills TxtBegin from the value
    ''' read after it closes. If none of the four tested options is checked, no dialog opens and
    ''' TxtBegin is left as it is.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        ' Or evaluates both operands; either of these two options opens the same card lookup.
        If Me.RadioButton03.Checked = True Or Me.RadioButton08.Checked = True Then
            Dim Frm As New Frm_seekarcard()
            Frm.Location = New Point(129, 101)
            ' ShowDialog blocks until the lookup is closed, so myFormParameterStrA is read only
            ' afterwards.
            Frm.ShowDialog(Me)
            ' Only a value that is not blank after trimming replaces the text, and it is stored
            ' untrimmed. For example, "  " leaves TxtBegin unchanged, while " A1" is stored with
            ' its leading space.
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtBegin.Text = myFormParameterStrA
            End If
        ElseIf Me.RadioButton04.Checked = True Then
            Dim Frm As New Frm_seekroomcode()
            Frm.Location = New Point(129, 101)
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtBegin.Text = myFormParameterStrA
            End If
        ElseIf Me.RadioButton09.Checked = True Then
            Dim Frm As New Frm_seekacccode()
            Frm.Location = New Point(129, 101)
            ' The label is set before ShowDialog because the call blocks, so a change made
            ' afterwards would only take effect once the dialog has closed.
            Frm.LbChktype.Text = ""
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtBegin.Text = myFormParameterStrA
            End If
        ElseIf Me.RadioButton10.Checked = True Then
            Dim Frm As New Frm_seekgroupdoc()
            Frm.Location = New Point(129, 101)
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtBegin.Text = myFormParameterStrA
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors BtnSeekbegin_Click, with the same option-to-dialog mapping, but writes to TxtEnd.
    ''' The two handlers must be changed together so that both ends of a range use the same lookup.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If Me.RadioButton03.Checked = True Or Me.RadioButton08.Checked = True Then
            Dim Frm As New Frm_seekarcard()
            Frm.Location = New Point(129, 101)
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtEnd.Text = myFormParameterStrA
            End If
        ElseIf Me.RadioButton04.Checked = True Then
            Dim Frm As New Frm_seekroomcode()
            Frm.Location = New Point(129, 101)
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtEnd.Text = myFormParameterStrA
            End If
        ElseIf Me.RadioButton09.Checked = True Then
            Dim Frm As New Frm_seekacccode()
            Frm.Location = New Point(129, 101)
            Frm.LbChktype.Text = ""
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtEnd.Text = myFormParameterStrA
            End If
        ElseIf Me.RadioButton10.Checked = True Then
            Dim Frm As New Frm_seekgroupdoc()
            Frm.Location = New Point(129, 101)
            Frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtEnd.Text = myFormParameterStrA
            End If
        End If
    End Sub
#End Region

#End Region

#Region "RadioButton"
    ''' <summary>
    ''' None of these handlers checks its own Checked value, so each one runs both when its button
    ''' gains the check and when it loses it. Because every handler sets the same shared controls,
    ''' the layout on screen is the one set by whichever handler ran last. This option shows a day
    ''' count with an end day.
    ''' </summary>
    Private Sub RadioButton01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton01.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = True
        ' LbEndday and TxtEndday are shown only in this option; every other handler hides them.
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        ' The range text is cleared on every switch, so a code picked for one lookup type never
        ' remains in the box under a different option.
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ' Resetting the condition value here as well means a hidden condition field never keeps an
        ' old number into another option.
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ' The progress bar is hidden and set back to zero so that a previous run's progress does
        ' not show after the options change.
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Month-and-year option. It shows ComboMonth and TxtYear together with the card status, and
    ''' hides the days, range and condition inputs.
    ''' </summary>
    Private Sub RadioButton02_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton02.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = True
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = True
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Card-range option: begin/end text boxes with seek buttons beside them. Its seek buttons open
    ''' Frm_seekarcard.
    ''' </summary>
    Private Sub RadioButton03_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton03.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = True
        LbEndcard.Visible = True
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        ' Begin and end are 26 pixels apart (57 and 83). These are the upper rows; RadioButton09
        ' and RadioButton10 move the same boxes down to 82 and 108.
        TxtBegin.Location = New Point(649, 57)
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Location = New Point(649, 83)
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = True
        ' Each seek button sits 160 pixels to the right of its text box (649 to 809) and 2 pixels
        ' higher (57 to 55, 83 to 81).
        BtnSeekbegin.Location = New Point(809, 55)
        BtnSeekend.Visible = True
        BtnSeekend.Location = New Point(809, 81)
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Room-range option. Its layout is the same as RadioButton03's, with the same positions, but
    ''' it shows the room labels instead of the card labels, and its seek buttons open
    ''' Frm_seekroomcode.
    ''' </summary>
    Private Sub RadioButton04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton04.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtBegin.Location = New Point(649, 57)
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Location = New Point(649, 83)
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekbegin.Location = New Point(809, 55)
        BtnSeekend.Visible = True
        BtnSeekend.Location = New Point(809, 81)
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Days-plus-condition option: a day count, with a condition operator in ComboCondition and a
    ''' value in TxtCondition.
    ''' </summary>
    Private Sub RadioButton05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton05.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = True
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = True
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = True
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = True
        ' Setting SelectedIndex to 0 needs ComboCondition to hold at least one item; on an empty
        ' list the combo box throws ArgumentOutOfRangeException.
        ComboCondition.SelectedIndex = 0
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Days-only option. It matches RadioButton05's layout without the condition label and inputs.
    ''' </summary>
    Private Sub RadioButton06_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton06.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = True
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Status-only option: every optional input is hidden, leaving just the card status label and
    ''' combo box.
    ''' </summary>
    Private Sub RadioButton07_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton07.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' This layout is the same as RadioButton05's, including the reset of ComboCondition to index
    ''' 0. In the seek handlers, this option is paired with RadioButton03.
    ''' </summary>
    Private Sub RadioButton08_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton08.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = True
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = True
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = True
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = True
        ComboCondition.SelectedIndex = 0
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Account-code range option. It shows the month selector ComboMonthacc, and the year fields
    ''' only when that selector is not at index 0. Its seek buttons open Frm_seekacccode.
    ''' </summary>
    Private Sub RadioButton09_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton09.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        ' SelectedIndex 0 hides the year, and any other index shows it, including -1 when nothing
        ' is selected. The same rule appears in ComboMonthacc_SelectedIndexChanged, and the two
        ' must stay in step.
        If (ComboMonthacc.SelectedIndex = 0) Then
            LbYear.Visible = False
        Else
            LbYear.Visible = True
        End If
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = True
        LbEndacccode.Visible = True
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        ' Here the range boxes sit one row lower than under RadioButton03/04 (82 and 108 instead
        ' of 57 and 83), which leaves space for the month row above them.
        TxtBegin.Location = New Point(649, 82)
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Location = New Point(649, 108)
        If (ComboMonthacc.SelectedIndex = 0) Then
            TxtYear.Visible = False
        Else
            TxtYear.Visible = True
        End If

        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ComboCondition.Visible = False
        ' ComboMonthacc is made visible only in this option; every other handler hides it.
        ComboMonthacc.Visible = True
        BtnSeekbegin.Visible = True
        BtnSeekbegin.Location = New Point(809, 81)
        BtnSeekend.Visible = True
        BtnSeekend.Location = New Point(809, 107)
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Group-document range option. It shows month, year and begin/end group codes, and its seek
    ''' buttons open Frm_seekgroupdoc.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbCardstatus.Visible = True
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbCondition.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = True
        LbEndgroup.Visible = True
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtBegin.Location = New Point(649, 82)
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Location = New Point(649, 108)
        TxtYear.Visible = True
        TxtCondition.Value = 0
        TxtCondition.Visible = False
        ComboCardstatus.Visible = True
        ' This is the one option that leaves ComboCardstatus visible but disabled. Every other
        ' handler enables it again, so leaving this option restores editing.
        ComboCardstatus.Enabled = False
        ComboMonth.Visible = True
        ComboCondition.Visible = False
        ComboMonthacc.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekbegin.Location = New Point(809, 81)
        BtnSeekend.Visible = True
        BtnSeekend.Location = New Point(809, 107)
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
#End Region

#Region "ComboBox"
    ''' <summary>
    ''' Keeps the year fields in line with ComboMonthacc after RadioButton09's handler has run.
    ''' Under any other option nothing changes here, because those layouts set the year fields
    ''' themselves.
    ''' </summary>
    Private Sub ComboMonthacc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonthacc.SelectedIndexChanged
        If (RadioButton09.Checked = True) Then
            ' The rule matches RadioButton09's handler: index 0 hides LbYear and TxtYear, and any
            ' other index, including -1, shows them.
            If (Me.ComboMonthacc.SelectedIndex = 0) Then
                LbYear.Visible = False
                TxtYear.Visible = False
            Else
                LbYear.Visible = True
                TxtYear.Visible = True
            End If
        End If
    End Sub
#End Region

End Class
