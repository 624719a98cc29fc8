' Applies per-form language settings when the billing report form loads, then prepares the form.
' The Load handler has myModule create the language file, and SetLanguage reads it line by line.
' Each line goes to a myModule routine chosen by its leading tag, or sets one of the form's
' message fields. Only after that are the caption saved, permissions checked and fields cleared.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Base
Imports System.IO

Partial Public Class Frm_repbilling
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repbilling_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ตรวจสอบภาษา
        Call myModule.CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        ' Captured after SetLanguage, so mFormtext holds the caption as it stands once any FRM
        ' line has been applied.
        mFormtext = Me.Text
        Call CleckPermission()
        Call ClearText()
    End Sub

    Private Sub SetLanguage()
        Dim mFilename As String
        Dim mLine As String, mArray() As String
        Dim mWord As String

        ' For this form the path is the startup folder plus Language\Frm_repbilling.ns. If the
        ' file is absent, no control changes and the message fields keep their current values.
        mFilename = Application.StartupPath & "\" & "Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFilename) = False Then

        Else
            Using mReader As System.IO.StreamReader = System.IO.File.OpenText(mFilename)
                ' Both combos are emptied only when the file exists, before any line is applied.
                ComboMonth.Items.Clear()
                ComboTaxtype.Items.Clear()
                mLine = mReader.ReadLine

                Do Until mLine Is Nothing

                    ' Fields are comma-separated and the first is the tag, so a line starting
                    ' "MSG,DUP" sets mDupMsg.
                    mArray = Strings.Split(mLine, ",")
                    mWord = Trim(mArray(0))
                    If mWord = "LAB" Or mWord = "BTN" Or mWord = "CHB" Or mWord = "TOT" Or mWord = "GRB" Or mWord = "TAB" Then
                        Call myModule.ShowLangText(Me, TabControl, ToolTip, mArray)

                    End If

                    If mWord = "RBT" Then
                        Call myModule.ShowLangRadio(Me, TabControl, mArray)
                    End If
                    If mWord = "CMB" Then
                        Call myModule.ShowLangCombo(Me, TabControl, mArray)
                    End If


                    If mWord = "FRM" Then
                        Call myModule.ShowLangForm(Me, mArray)
                    End If
                    If mWord = "TST" Or mWord = "TSP" Then
                        Call myModule.ShowLangToolStrip(Me, mArray)
                    End If
                    If mWord = "MSG" Then
                        ' MSG lines need a second field as their key. Keys other than the five
                        ' checked here are ignored.
                        If mArray(1) = "WAN1" Then
                            mWarningMsg1 = myModule.ShowLangMSG(mArray(1), mArray)
                        End If

                        If mArray(1) = "WAN2" Then
                            mWarningMsg2 = myModule.ShowLangMSG(mArray(1), mArray)
                        End If

                        If mArray(1) = "DUP" Then
                            mDupMsg = myModule.ShowLangMSG(mArray(1), mArray)
                        End If
                        If mArray(1) = "NFD" Then
                            mNotFoundMsg = myModule.ShowLangMSG(mArray(1), mArray)
                        End If
                        If mArray(1) = "ERR" Then
                            mErrorMsg = myModule.ShowLangMSG(mArray(1), mArray)
                        End If
                    End If

                    mLine = mReader.ReadLine
                    ' Trim of Nothing gives an empty string, so this ends the loop at end of file
                    ' as well as at the first blank line. Lines after a blank one are never read.
                    If Trim(mLine).Length = 0 Then
                        Exit Do
                    End If
                Loop
                mReader.Close()
            End Using
        End If

    End Sub

End Class
