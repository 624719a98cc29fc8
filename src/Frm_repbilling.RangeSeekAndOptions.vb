' Drives the option panel of the billing report form: each report radio button shows only the
' labels and inputs that report needs and places them at fixed coordinates. These inputs are the
' day range, the month and year inputs, the tax-type combo and the begin/end range boxes. Every
' selection handler also blanks the begin and end boxes, resets the year box to the current year,
' and hides and zeroes the progress bar. For range-based reports, the two seek buttons open a
' modal lookup form that matches the checked report. When the shared myFormParameterStrA value
' comes back non-blank, it is copied into the begin or end box. The month combo changes the year
' inputs only while radio button eight is checked.
Imports System
Imports System.Math
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Components
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class Frm_repbilling
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the form from the tool strip exit item and does nothing else first.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub


    ''' <summary>
    ''' Opens the lookup dialog for the checked report and puts its result into the begin box.
    ''' BtnSeekend_Click repeats the same branch list for the end box, so a change to one list
    ''' usually needs the same change in the other. Only radio buttons 3, 4, 5, 8, 9 and 10 open a
    ''' dialog. For every other report, the selection handlers in this file hide both seek buttons.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(sender As Object, e As EventArgs) Handles BtnSeekbegin.Click
        If RadioButton3.Checked = True Then
            ' ShowDialog with Me as owner blocks here until the lookup form closes, so the
            ' myFormParameterStrA test below runs only after the user has finished with it.
            Dim MyFrm As New Frm_seekroomcode
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim MyFrm As New Frm_seekarcard
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton5.Checked = True Then
            Dim MyFrm As New Frm_seekarcode
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton8.Checked = True Then
            Dim MyFrm As New Frm_seekacccode
            MyFrm.Location = New Point(129, 101)
            ' LbChktype on the account-code lookup is blanked before it is shown. This is the only
            ' lookup that gets any setup beyond its position.
            MyFrm.LbChktype.Text = ""
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton9.Checked = True Or RadioButton10.Checked = True Then
            Dim MyFrm As New Frm_seekgroupdoc
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        End If
        ' The result comes back through myFormParameterStrA, not through the dialog object. Trim
        ' is used only for the test, so a value with surrounding spaces is copied untrimmed. A
        ' blank, all-space or Nothing value (Trim of Nothing gives an empty string) leaves
        ' TxtBegin as it was.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekbegin_Click with the same branches; only the target box differs.
    ''' </summary>
    Private Sub BtnSeekend_Click(sender As Object, e As EventArgs) Handles BtnSeekend.Click
        If RadioButton3.Checked = True Then
            Dim MyFrm As New Frm_seekroomcode
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim MyFrm As New Frm_seekarcard
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton5.Checked = True Then
            Dim MyFrm As New Frm_seekarcode
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton8.Checked = True Then
            Dim MyFrm As New Frm_seekacccode
            MyFrm.Location = New Point(129, 101)
            MyFrm.LbChktype.Text = ""
            MyFrm.ShowDialog(Me)
        ElseIf RadioButton9.Checked = True Or RadioButton10.Checked = True Then
            Dim MyFrm As New Frm_seekgroupdoc
            MyFrm.Location = New Point(129, 101)
            MyFrm.ShowDialog(Me)
        End If
        ' Same non-blank test as for the begin box, but the value lands in TxtEnd.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    '1 Daily income receive
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Daily report layout: only the day range labels and boxes stay shown, while the range
        ' boxes, seek buttons, month, year and tax-type inputs are hidden. Like every selection
        ' handler here, it does not test its own Checked value. It therefore also runs when this
        ' button is unchecked because another report is chosen.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        ' TxtDays and TxtEndday hold the day range used by most reports. Among the handlers here,
        ' only reports 2, 10 and 13 hide them.
        TxtDays.Visible = True
        TxtEndday.Visible = True
        ' Both range boxes are blanked on each switch so that a code picked for one report type,
        ' such as a room code, is not carried into another, such as a card range.
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        ' Year(Date.Now) returns an Integer that is converted to text implicitly. The year box is
        ' reset on every report change, even while it stays hidden, which discards any year typed
        ' earlier.
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ' The bar is hidden and set back to 0 so that a newly chosen report starts with no
        ' leftover progress.
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    '2 Monthly income receive
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' Monthly report: the day range is replaced by the month combo and year box, and no range
        ' boxes are shown.
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = True
        ComboMonth.Visible = True
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Month and year sit on the top row at about y 33 to 37. The combo at x 669 lines up with
        ' the column the range text boxes use in other reports, and the year label (x 740) and box
        ' (x 771) sit to its right.
        LbMonth.Location = New Point(553, 37)
        ComboMonth.Location = New Point(669, 33)
        LbYear.Location = New Point(740, 36)
        TxtYear.Location = New Point(771, 33)
    End Sub
    '3 Roomcode income receive
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        ' Room code report: the day range plus begin/end room code boxes, with seek buttons that
        ' open Frm_seekroomcode.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Range rows follow a fixed grid: labels at x 553, text boxes at x 669, seek buttons at x
        ' 829, with rows 26 pixels apart. For example, the begin row has label y 89, box y 86 and
        ' button y 84. The end row adds 26 to each, giving 115, 112 and 110.
        LbRoombegin.Location = New Point(553, 89)
        TxtBegin.Location = New Point(669, 86)
        LbRoomend.Location = New Point(553, 115)
        TxtEnd.Location = New Point(669, 112)
        BtnSeekbegin.Location = New Point(829, 84)
        BtnSeekend.Location = New Point(829, 110)
    End Sub
    '4 Arcard income receive
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        ' Card range report: the same layout as report 3 but with the card labels, and its seek
        ' buttons open Frm_seekarcard.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = True
        LbEndcard.Visible = True
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Same coordinates as report 3, so between these range reports only the visible label pair
        ' changes.
        LbBegincard.Location = New Point(553, 89)
        TxtBegin.Location = New Point(669, 86)
        LbEndcard.Location = New Point(553, 115)
        TxtEnd.Location = New Point(669, 112)
        BtnSeekbegin.Location = New Point(829, 84)
        BtnSeekend.Location = New Point(829, 110)
    End Sub
    '5 Arcode income receive
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        ' Code range report that labels its rows with LbBeginar and LbEndar and looks values up
        ' through Frm_seekarcode.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = True
        LbEndar.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        ' The tax-type combo is reset to its first item even though it stays hidden here. Setting
        ' SelectedIndex to 0 needs the combo to hold at least one item; otherwise it throws
        ' ArgumentOutOfRangeException.
        ComboTaxtype.SelectedIndex = 0
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        LbBeginar.Location = New Point(553, 89)
        TxtBegin.Location = New Point(669, 86)
        LbEndar.Location = New Point(553, 115)
        TxtEnd.Location = New Point(669, 112)
        BtnSeekbegin.Location = New Point(829, 84)
        BtnSeekend.Location = New Point(829, 110)
    End Sub
    '6 income Taxrate receive
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        ' Tax-rate report: the day range plus the tax-type combo. Among the handlers here, this is
        ' the only one that makes the combo visible, and no range boxes are shown.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = True
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ' Unlike reports 5 and 7, this handler does not reset the selection, so the combo keeps
        ' whichever item was chosen last.
        ComboTaxtype.Visible = True
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    '7 account Taxrate receive
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        ' Shows the same controls as report 1: the day range only.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        ' Same first-item reset as report 5, with the same need for at least one item in the
        ' combo.
        ComboTaxtype.SelectedIndex = 0
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    '8 Acc code Transaction insert receive
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        ' Account-code range report: its seek buttons open Frm_seekacccode with LbChktype blanked.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = True
        LbEndacccode.Visible = True
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        ' These lines repeat the hidden state just set for the group and Beginar labels, so the
        ' outcome is unchanged.
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Same range grid as reports 3 to 5, with the account-code labels in the label column.
        LbAcccode.Location = New Point(553, 89)
        TxtBegin.Location = New Point(669, 86)
        LbEndacccode.Location = New Point(553, 115)
        TxtEnd.Location = New Point(669, 112)
        BtnSeekbegin.Location = New Point(829, 84)
        BtnSeekend.Location = New Point(829, 110)
    End Sub
    '9 Group doc Transaction  receive
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        ' Group document range report: its begin and end lookups both open Frm_seekgroupdoc.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        ' The later assignments win, so after both blocks the group labels end up visible and the
        ' Beginar labels hidden.
        LbBegingroup.Visible = True
        LbEndgroup.Visible = True
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        LbBegingroup.Location = New Point(553, 89)
        TxtBegin.Location = New Point(669, 86)
        LbEndgroup.Location = New Point(553, 115)
        TxtEnd.Location = New Point(669, 112)
        BtnSeekbegin.Location = New Point(829, 84)
        BtnSeekend.Location = New Point(829, 110)
    End Sub
    '10 Monthly  posting Group doc Transaction  receive
    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton10.CheckedChanged
        ' Monthly group document report: it combines the month and year row of report 2 with the
        ' group range of report 9. Its seek buttons open the same group lookup.
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        LbBegingroup.Visible = True
        LbEndgroup.Visible = True
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = True
        ComboMonth.Visible = True
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Month and year go on the same top row as in reports 2 and 13.
        LbMonth.Location = New Point(553, 37)
        ComboMonth.Location = New Point(669, 33)
        LbYear.Location = New Point(740, 37)
        TxtYear.Location = New Point(771, 33)
        ' The range rows move up one 26-pixel step compared with reports 3 to 9. Labels sit at y
        ' 63 and 89 instead of 89 and 115, boxes at 60 and 86, and buttons at 58 and 84, so the
        ' rows fall directly under the month and year row at y 33.
        LbBegingroup.Location = New Point(553, 63)
        TxtBegin.Location = New Point(669, 60)
        LbEndgroup.Location = New Point(553, 89)
        TxtEnd.Location = New Point(669, 86)
        BtnSeekbegin.Location = New Point(829, 58)
        BtnSeekend.Location = New Point(829, 84)
    End Sub
    '11 Doc transaction decrease receive
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        ' Day-range-only layout like report 1. The repeated label assignments leave the group and
        ' Beginar labels hidden.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
    '12 Taxrate declare report
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        ' Tax declaration report: the same visible set as report 1, the day range only, with the
        ' range boxes blanked and hidden.
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    '13 Create deposit end month
    Private Sub RadioButton13_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged
        ' Month-end deposit report: the same visible controls and nearly the same coordinates as
        ' report 2, using the month and year row without any range boxes.
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False

        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now) : TxtYear.Visible = True
        ComboMonth.Visible = True
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        LbMonth.Location = New Point(553, 37)
        ComboMonth.Location = New Point(669, 33)
        LbYear.Location = New Point(740, 36)
        TxtYear.Location = New Point(771, 33)
    End Sub

    ''' <summary>
    ''' Acts only while RadioButton8 is checked: month index 0 hides the year label and box, and any
    ''' other month shows them. With any other report checked, a month change does nothing here, and
    ''' the year's visibility stays as the radio handlers set it.
    ''' </summary>
    Private Sub ComboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboMonth.SelectedIndexChanged
        If RadioButton8.Checked = True Then
            If ComboMonth.SelectedIndex = 0 Then
                LbYear.Visible = False
                TxtYear.Visible = False
            Else
                LbYear.Visible = True
                TxtYear.Visible = True
            End If
        End If
    End Sub

End Class
