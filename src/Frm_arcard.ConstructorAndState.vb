' Holds the form's starting state and its lifetime code: string flags set to "Y" or "N", Thai
' message texts for prompts and warnings, a constructor that builds the designer controls, and a
' disposal override.
Option Explicit On
Imports DevComponents.DotNetBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports Stimulsoft.Report

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim mCanopen As String = "Y"
    ''' <summary>
    ''' Each permission-style flag is a "Y"/"N" string rather than a Boolean, and all of them start
    ''' as "Y".
    ''' </summary>
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"

    Dim mFormtext As String = ""
    ''' <summary>
    ''' Unlike the flags above, this one starts as "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"

    Dim mChkLoop As Boolean = False
    Dim mPathfile As String = ""


    ''' <summary>
    ''' Message texts are joined from fixed Thai fragments once, when the form instance is created.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการ" & "ข้อมูล" & " เนื่องจาก "
    Dim mAddMsg As String = "ต้องการ" & "บันทึกข้อมูลนี้หรือไม่" & " ? "
    Dim mEditMsg As String = "ต้องการ" & "แก้ไขข้อมูลนี้หรือไม่" & " ? "
    Dim mDeleteMsg As String = "ต้องการ" & "ยกเลิกข้อมูลนี้หรือไม่" & " ? "

    Dim mWarningMsg As String = "ไม่มีการป้อน" & "เลขที่เอกสาร" & " โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบ" & "ข้อมูล" & " โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูล" & "ซ้ำ" & " โปรดตรวจสอบ !"
    ''' <summary>
    ''' These warnings concern the room code: not entered, not vacant, or out of use.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนรหัสห้องพัก โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "รหัสห้องพัก" & "ไม่ว่าง" & " โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "รหัสห้องพัก" & "งดใช้งาน" & " โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "เลขที่สัญญานี้ยังค้างชำระค่าใช้จ่ายอยู่ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before any other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component list throws.
        Try
            ' When disposing is False (the finalizer path), the managed component list is left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
