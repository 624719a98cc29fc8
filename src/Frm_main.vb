' Partial part of a Windows Forms main window that wires its designer-built pieces together: the
' constructor runs the designer setup, and Dispose releases the designer's component container
' before the base form cleans up. DotNetBar menu button items are declared WithEvents so event
' handlers can bind to them, and private fields hold message strings and a size flag.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose call; the null check covers a
            ' form with no designer components.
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
    ''' WithEvents lets Handles clauses bind directly to these menu items' events.
    ''' </summary>
    Friend WithEvents mnuReparcard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuReparcardremain As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepbilling As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepbillingdetail As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepbillingother As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepbillingotherdetail As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepmeter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepotherpay As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepreceivepayment As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuRepaccdata As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuReppay As DevComponents.DotNetBar.ButtonItem

#Region "Variable"
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mConnectMsg As String = "ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! "
    Private mResetDBMsg As String = "ต้องการลบข้อมูลทั้งหมดหรือไม่ ?"
    Private mResetDBCompleteMsg As String = "ลบข้อมูลทั้งหมดเสร็จสิ้น !"
    Private mFormSizeStatus As Boolean = True
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls, including these menu
    ''' items, exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
