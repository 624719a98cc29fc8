<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_setlanguage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.RadioTH = New System.Windows.Forms.RadioButton()
        Me.RadioEN = New System.Windows.Forms.RadioButton()
        Me.RadioOT = New System.Windows.Forms.RadioButton()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.RadioTH)
        Me.GroupBox.Controls.Add(Me.RadioEN)
        Me.GroupBox.Controls.Add(Me.RadioOT)
        Me.GroupBox.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(260, 110)
        Me.GroupBox.TabIndex = 0
        Me.GroupBox.TabStop = False
        Me.GroupBox.Text = "ภาษา / Language"
        '
        'RadioTH
        '
        Me.RadioTH.AutoSize = True
        Me.RadioTH.Location = New System.Drawing.Point(20, 24)
        Me.RadioTH.Name = "RadioTH"
        Me.RadioTH.Size = New System.Drawing.Size(200, 17)
        Me.RadioTH.TabIndex = 0
        Me.RadioTH.Text = "ภาษาไทย (TH)"
        Me.RadioTH.UseVisualStyleBackColor = True
        '
        'RadioEN
        '
        Me.RadioEN.AutoSize = True
        Me.RadioEN.Location = New System.Drawing.Point(20, 50)
        Me.RadioEN.Name = "RadioEN"
        Me.RadioEN.Size = New System.Drawing.Size(200, 17)
        Me.RadioEN.TabIndex = 1
        Me.RadioEN.Text = "English (EN)"
        Me.RadioEN.UseVisualStyleBackColor = True
        '
        'RadioOT
        '
        Me.RadioOT.AutoSize = True
        Me.RadioOT.Location = New System.Drawing.Point(20, 76)
        Me.RadioOT.Name = "RadioOT"
        Me.RadioOT.Size = New System.Drawing.Size(200, 17)
        Me.RadioOT.TabIndex = 2
        Me.RadioOT.Text = "Other (OT)"
        Me.RadioOT.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(116, 134)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 25)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(197, 134)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 25)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "ยกเลิก"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Frm_setlanguage
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(284, 171)
        Me.Controls.Add(Me.GroupBox)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_setlanguage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "เลือกภาษา"
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RadioTH As System.Windows.Forms.RadioButton
    Friend WithEvents RadioEN As System.Windows.Forms.RadioButton
    Friend WithEvents RadioOT As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
