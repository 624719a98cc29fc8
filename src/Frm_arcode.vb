' Declares the fields of a Windows Forms window: text boxes and labels for contact details,
' DevExpress grid columns and repository editors, buttons, a timer, and form-level state. The
' constructor runs the designer setup, and Dispose releases the designer's component container
' before the base form cleans up. The permission flags, image byte buffers and Thai message
' strings are held here for the rest of the partial class to share.
Imports System.ComponentModel
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents controls below exist before any
    ''' handler or caller uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing when the designer added no non-visual components, so the
            ' check avoids a null reference. The container is released only on an explicit
            ' dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, any Handles clause on these controls binds automatically when
    ''' the field is assigned.
    ''' </summary>
    Friend WithEvents TxtArnickname As System.Windows.Forms.TextBox
    Friend WithEvents LbArtitle As System.Windows.Forms.Label
    Friend WithEvents TxtArtitle As System.Windows.Forms.TextBox
    Friend WithEvents TxtAraddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAraddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtArfax As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtel As System.Windows.Forms.TextBox
    Friend WithEvents LbArtel As System.Windows.Forms.Label
    Friend WithEvents LbAraddr As System.Windows.Forms.Label
    Friend WithEvents LbArfax As System.Windows.Forms.Label
    Friend WithEvents LbWebsite As System.Windows.Forms.Label
    Friend WithEvents TxtArwebsite As System.Windows.Forms.TextBox
    Friend WithEvents TxtAremail As System.Windows.Forms.TextBox
    Friend WithEvents LbAremail As System.Windows.Forms.Label
    ''' <summary>
    ''' These are DevExpress XtraGrid columns paired with repository items, which supply in-cell
    ''' editors such as button edits and a combo box.
    ''' </summary>
    Friend WithEvents Contractemail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Contractcomment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Contractaddr2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cardocref As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCardocref As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Cardocpath As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCardocpath As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpCartype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents LbArbirthday As System.Windows.Forms.Label
    Friend WithEvents TxtDocbirthday As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtArpassport As System.Windows.Forms.TextBox
    Friend WithEvents LbArpassport As System.Windows.Forms.Label
    Friend WithEvents LbArvisa As System.Windows.Forms.Label
    Friend WithEvents TxtArvisa As System.Windows.Forms.TextBox
    Friend WithEvents TxtAridcard As System.Windows.Forms.TextBox
    Friend WithEvents LbAridcard As System.Windows.Forms.Label
    Friend WithEvents TxtArbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents LbArbranchcode As System.Windows.Forms.Label
    Friend WithEvents Contractidcard As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbContactdes As System.Windows.Forms.Label
    Friend WithEvents BtnOpen As System.Windows.Forms.Button
    Friend WithEvents BtnSmartCard As System.Windows.Forms.Button
    Friend WithEvents TimerSmartcard As System.Windows.Forms.Timer

    ''' <summary>
    ''' The permission flags are "Y"/"N" strings rather than Booleans, and every one starts as "Y",
    ''' so access is granted until something sets it to "N".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"

    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"

    ''' <summary>
    ''' mImmages is untyped, and the byte arrays start as Nothing until something assigns them.
    ''' </summary>
    Dim mImmages As Object
    Dim mBitConvert As Byte()
    Dim mChkLoop As Boolean = False
    Dim mPathfile As String = ""
    Dim mByte As Byte()
    ''' <summary>
    ''' mErrorMsg ends with a connective and a trailing space so that a reason can be appended
    ''' directly.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลรหัสสินค้า โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Dim mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"

End Class
