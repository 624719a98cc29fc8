<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_backup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_backup))
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LbRestoreFile = New System.Windows.Forms.Label
        Me.LabelRestore = New System.Windows.Forms.Label
        Me.LbSrcFile = New System.Windows.Forms.Label
        Me.BtnAccessRestore = New System.Windows.Forms.Button
        Me.BtnAccessExit = New System.Windows.Forms.Button
        Me.BtnAccessBackup = New System.Windows.Forms.Button
        Me.LabelSrc = New System.Windows.Forms.Label
        Me.PictureBoxAccLogo = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ProgressBarSQLServer = New System.Windows.Forms.ProgressBar
        Me.PictureBoxSQLServerLogo = New System.Windows.Forms.PictureBox
        Me.BtnSQLServerRestore = New System.Windows.Forms.Button
        Me.BtnSQLServerExit = New System.Windows.Forms.Button
        Me.BtnSQLServerBackup = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboDatabase = New System.Windows.Forms.ComboBox
        Me.ComboServer = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelDbtype = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBoxAccLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBoxSQLServerLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(144, 567)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 20
        Me.PictureBox3.TabStop = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Location = New System.Drawing.Point(160, 56)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(832, 503)
        Me.TabControl.TabIndex = 21
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LbRestoreFile)
        Me.TabPage1.Controls.Add(Me.LabelRestore)
        Me.TabPage1.Controls.Add(Me.LbSrcFile)
        Me.TabPage1.Controls.Add(Me.BtnAccessRestore)
        Me.TabPage1.Controls.Add(Me.BtnAccessExit)
        Me.TabPage1.Controls.Add(Me.BtnAccessBackup)
        Me.TabPage1.Controls.Add(Me.LabelSrc)
        Me.TabPage1.Controls.Add(Me.PictureBoxAccLogo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(824, 477)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Access Database"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LbRestoreFile
        '
        Me.LbRestoreFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRestoreFile.ForeColor = System.Drawing.Color.Red
        Me.LbRestoreFile.Location = New System.Drawing.Point(144, 155)
        Me.LbRestoreFile.Name = "LbRestoreFile"
        Me.LbRestoreFile.Size = New System.Drawing.Size(523, 13)
        Me.LbRestoreFile.TabIndex = 34
        Me.LbRestoreFile.Text = "xxx"
        '
        'LabelRestore
        '
        Me.LabelRestore.AutoSize = True
        Me.LabelRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelRestore.Location = New System.Drawing.Point(55, 155)
        Me.LabelRestore.Name = "LabelRestore"
        Me.LabelRestore.Size = New System.Drawing.Size(87, 13)
        Me.LabelRestore.TabIndex = 33
        Me.LabelRestore.Text = "Restore File : "
        '
        'LbSrcFile
        '
        Me.LbSrcFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSrcFile.ForeColor = System.Drawing.Color.Green
        Me.LbSrcFile.Location = New System.Drawing.Point(144, 118)
        Me.LbSrcFile.Name = "LbSrcFile"
        Me.LbSrcFile.Size = New System.Drawing.Size(523, 13)
        Me.LbSrcFile.TabIndex = 32
        Me.LbSrcFile.Text = "xxx"
        '
        'BtnAccessRestore
        '
        Me.BtnAccessRestore.Image = CType(resources.GetObject("BtnAccessRestore.Image"), System.Drawing.Image)
        Me.BtnAccessRestore.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAccessRestore.Location = New System.Drawing.Point(371, 393)
        Me.BtnAccessRestore.Name = "BtnAccessRestore"
        Me.BtnAccessRestore.Size = New System.Drawing.Size(118, 57)
        Me.BtnAccessRestore.TabIndex = 30
        Me.BtnAccessRestore.Text = "Restore"
        Me.BtnAccessRestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAccessRestore.UseVisualStyleBackColor = True
        '
        'BtnAccessExit
        '
        Me.BtnAccessExit.Image = CType(resources.GetObject("BtnAccessExit.Image"), System.Drawing.Image)
        Me.BtnAccessExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAccessExit.Location = New System.Drawing.Point(528, 393)
        Me.BtnAccessExit.Name = "BtnAccessExit"
        Me.BtnAccessExit.Size = New System.Drawing.Size(118, 57)
        Me.BtnAccessExit.TabIndex = 31
        Me.BtnAccessExit.Text = "Exit"
        Me.BtnAccessExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAccessExit.UseVisualStyleBackColor = True
        '
        'BtnAccessBackup
        '
        Me.BtnAccessBackup.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnAccessBackup.Image = CType(resources.GetObject("BtnAccessBackup.Image"), System.Drawing.Image)
        Me.BtnAccessBackup.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAccessBackup.Location = New System.Drawing.Point(210, 393)
        Me.BtnAccessBackup.Name = "BtnAccessBackup"
        Me.BtnAccessBackup.Size = New System.Drawing.Size(118, 57)
        Me.BtnAccessBackup.TabIndex = 29
        Me.BtnAccessBackup.Text = "Backup"
        Me.BtnAccessBackup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAccessBackup.UseVisualStyleBackColor = True
        '
        'LabelSrc
        '
        Me.LabelSrc.AutoSize = True
        Me.LabelSrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelSrc.Location = New System.Drawing.Point(55, 118)
        Me.LabelSrc.Name = "LabelSrc"
        Me.LabelSrc.Size = New System.Drawing.Size(83, 13)
        Me.LabelSrc.TabIndex = 25
        Me.LabelSrc.Text = "Source File : "
        '
        'PictureBoxAccLogo
        '
        Me.PictureBoxAccLogo.Image = CType(resources.GetObject("PictureBoxAccLogo.Image"), System.Drawing.Image)
        Me.PictureBoxAccLogo.Location = New System.Drawing.Point(596, 22)
        Me.PictureBoxAccLogo.Name = "PictureBoxAccLogo"
        Me.PictureBoxAccLogo.Size = New System.Drawing.Size(201, 48)
        Me.PictureBoxAccLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxAccLogo.TabIndex = 24
        Me.PictureBoxAccLogo.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.PictureBoxSQLServerLogo)
        Me.TabPage2.Controls.Add(Me.BtnSQLServerRestore)
        Me.TabPage2.Controls.Add(Me.BtnSQLServerExit)
        Me.TabPage2.Controls.Add(Me.BtnSQLServerBackup)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ComboDatabase)
        Me.TabPage2.Controls.Add(Me.ComboServer)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(824, 477)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "SQL Server Database"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ProgressBarSQLServer)
        Me.GroupBox1.Location = New System.Drawing.Point(168, 210)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(540, 100)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Process"
        Me.GroupBox1.Visible = False
        '
        'ProgressBarSQLServer
        '
        Me.ProgressBarSQLServer.Location = New System.Drawing.Point(16, 44)
        Me.ProgressBarSQLServer.Name = "ProgressBarSQLServer"
        Me.ProgressBarSQLServer.Size = New System.Drawing.Size(506, 13)
        Me.ProgressBarSQLServer.TabIndex = 24
        '
        'PictureBoxSQLServerLogo
        '
        Me.PictureBoxSQLServerLogo.Image = CType(resources.GetObject("PictureBoxSQLServerLogo.Image"), System.Drawing.Image)
        Me.PictureBoxSQLServerLogo.Location = New System.Drawing.Point(645, 21)
        Me.PictureBoxSQLServerLogo.Name = "PictureBoxSQLServerLogo"
        Me.PictureBoxSQLServerLogo.Size = New System.Drawing.Size(153, 48)
        Me.PictureBoxSQLServerLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxSQLServerLogo.TabIndex = 23
        Me.PictureBoxSQLServerLogo.TabStop = False
        '
        'BtnSQLServerRestore
        '
        Me.BtnSQLServerRestore.Image = CType(resources.GetObject("BtnSQLServerRestore.Image"), System.Drawing.Image)
        Me.BtnSQLServerRestore.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSQLServerRestore.Location = New System.Drawing.Point(371, 393)
        Me.BtnSQLServerRestore.Name = "BtnSQLServerRestore"
        Me.BtnSQLServerRestore.Size = New System.Drawing.Size(118, 57)
        Me.BtnSQLServerRestore.TabIndex = 17
        Me.BtnSQLServerRestore.Text = "Restore"
        Me.BtnSQLServerRestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSQLServerRestore.UseVisualStyleBackColor = True
        '
        'BtnSQLServerExit
        '
        Me.BtnSQLServerExit.Image = CType(resources.GetObject("BtnSQLServerExit.Image"), System.Drawing.Image)
        Me.BtnSQLServerExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSQLServerExit.Location = New System.Drawing.Point(528, 393)
        Me.BtnSQLServerExit.Name = "BtnSQLServerExit"
        Me.BtnSQLServerExit.Size = New System.Drawing.Size(118, 57)
        Me.BtnSQLServerExit.TabIndex = 18
        Me.BtnSQLServerExit.Text = "Exit"
        Me.BtnSQLServerExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSQLServerExit.UseVisualStyleBackColor = True
        '
        'BtnSQLServerBackup
        '
        Me.BtnSQLServerBackup.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnSQLServerBackup.Image = CType(resources.GetObject("BtnSQLServerBackup.Image"), System.Drawing.Image)
        Me.BtnSQLServerBackup.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSQLServerBackup.Location = New System.Drawing.Point(210, 393)
        Me.BtnSQLServerBackup.Name = "BtnSQLServerBackup"
        Me.BtnSQLServerBackup.Size = New System.Drawing.Size(118, 57)
        Me.BtnSQLServerBackup.TabIndex = 16
        Me.BtnSQLServerBackup.Text = "Backup"
        Me.BtnSQLServerBackup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSQLServerBackup.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(55, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Database Name"
        '
        'ComboDatabase
        '
        Me.ComboDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDatabase.FormattingEnabled = True
        Me.ComboDatabase.Location = New System.Drawing.Point(168, 152)
        Me.ComboDatabase.Name = "ComboDatabase"
        Me.ComboDatabase.Size = New System.Drawing.Size(540, 21)
        Me.ComboDatabase.TabIndex = 14
        '
        'ComboServer
        '
        Me.ComboServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboServer.FormattingEnabled = True
        Me.ComboServer.Location = New System.Drawing.Point(168, 115)
        Me.ComboServer.Name = "ComboServer"
        Me.ComboServer.Size = New System.Drawing.Size(540, 21)
        Me.ComboServer.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(55, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Server Name"
        '
        'LabelDbtype
        '
        Me.LabelDbtype.AutoSize = True
        Me.LabelDbtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelDbtype.ForeColor = System.Drawing.Color.Green
        Me.LabelDbtype.Location = New System.Drawing.Point(264, 24)
        Me.LabelDbtype.Name = "LabelDbtype"
        Me.LabelDbtype.Size = New System.Drawing.Size(93, 13)
        Me.LabelDbtype.TabIndex = 23
        Me.LabelDbtype.Text = "Database Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(157, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Database Type :"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'Frm_backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.LabelDbtype)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.PictureBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_backup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Backup And Restore Database"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBoxAccLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBoxSQLServerLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LabelDbtype As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboServer As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSQLServerRestore As System.Windows.Forms.Button
    Friend WithEvents BtnSQLServerExit As System.Windows.Forms.Button
    Friend WithEvents BtnSQLServerBackup As System.Windows.Forms.Button
    Friend WithEvents PictureBoxSQLServerLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBarSQLServer As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelSrc As System.Windows.Forms.Label
    Friend WithEvents PictureBoxAccLogo As System.Windows.Forms.PictureBox
    Friend WithEvents BtnAccessRestore As System.Windows.Forms.Button
    Friend WithEvents BtnAccessExit As System.Windows.Forms.Button
    Friend WithEvents BtnAccessBackup As System.Windows.Forms.Button
    Friend WithEvents LbSrcFile As System.Windows.Forms.Label
    Friend WithEvents LbRestoreFile As System.Windows.Forms.Label
    Friend WithEvents LabelRestore As System.Windows.Forms.Label
End Class
