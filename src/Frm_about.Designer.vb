<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_about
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
        Me.LabelProgram = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.GroupBoxCompany = New System.Windows.Forms.GroupBox()
        Me.LabelCompany = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.GroupBoxCompany.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelProgram
        '
        Me.LabelProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelProgram.ForeColor = System.Drawing.Color.Navy
        Me.LabelProgram.Location = New System.Drawing.Point(12, 12)
        Me.LabelProgram.Name = "LabelProgram"
        Me.LabelProgram.Size = New System.Drawing.Size(456, 40)
        Me.LabelProgram.Text = "TorriRio"
        Me.LabelProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(12, 56)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(456, 20)
        Me.LabelVersion.Text = "Version"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxCompany
        '
        Me.GroupBoxCompany.Controls.Add(Me.LabelCompany)
        Me.GroupBoxCompany.Location = New System.Drawing.Point(12, 84)
        Me.GroupBoxCompany.Name = "GroupBoxCompany"
        Me.GroupBoxCompany.Size = New System.Drawing.Size(456, 170)
        Me.GroupBoxCompany.TabIndex = 0
        Me.GroupBoxCompany.TabStop = False
        Me.GroupBoxCompany.Text = "ข้อมูลบริษัท"
        '
        'LabelCompany
        '
        Me.LabelCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCompany.Name = "LabelCompany"
        Me.LabelCompany.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.LabelCompany.Text = ""
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(393, 262)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 25)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "ตกลง"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Frm_about
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnOK
        Me.ClientSize = New System.Drawing.Size(480, 299)
        Me.Controls.Add(Me.LabelProgram)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.GroupBoxCompany)
        Me.Controls.Add(Me.BtnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_about"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เกี่ยวกับโปรแกรม"
        Me.GroupBoxCompany.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelProgram As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCompany As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCompany As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button
End Class
