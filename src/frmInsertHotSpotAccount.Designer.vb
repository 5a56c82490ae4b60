Partial Class frmInsertHotSpotAccount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInsertHotSpotAccount))
        Me.pnlHeader = New ExtendedDotNET.Controls.Panels.Panel
        Me.picHeader = New System.Windows.Forms.PictureBox
        Me.xcmdClose = New MyXPButton.MyXPButton
        Me.lblHeader = New System.Windows.Forms.Label
        Me.xcmdBrowseFile = New MyXPButton.MyXPButton
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.lblBrowseFile = New System.Windows.Forms.Label
        Me.lvwDisplayAccount = New System.Windows.Forms.ListView
        Me.chdAccountNo = New System.Windows.Forms.ColumnHeader
        Me.chdUserName = New System.Windows.Forms.ColumnHeader
        Me.chdPassword = New System.Windows.Forms.ColumnHeader
        Me.chdNoMinute = New System.Windows.Forms.ColumnHeader
        Me.chdExpireDate = New System.Windows.Forms.ColumnHeader
        Me.chdAccountNote = New System.Windows.Forms.ColumnHeader
        Me.chdError = New System.Windows.Forms.ColumnHeader
        Me.xcmdLoadFile = New MyXPButton.MyXPButton
        Me.xcmdInsertAccount = New MyXPButton.MyXPButton
        Me.ofdlgLoadFile = New System.Windows.Forms.OpenFileDialog
        Me.pbrImportData = New System.Windows.Forms.ProgressBar
        Me.pnlHeader.SuspendLayout()
        CType(Me.picHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Border = True
        Me.pnlHeader.BorderColor = System.Drawing.Color.Gray
        Me.pnlHeader.BorderWidth = 1
        Me.pnlHeader.Caption = False
        Me.pnlHeader.CaptionBeginColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.pnlHeader.CaptionEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.pnlHeader.CaptionGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlHeader.CaptionHeight = 24
        Me.pnlHeader.CaptionText = "Panel"
        Me.pnlHeader.CaptionTextAlignment = System.Drawing.StringAlignment.Near
        Me.pnlHeader.CaptionTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.picHeader)
        Me.pnlHeader.Controls.Add(Me.xcmdClose)
        Me.pnlHeader.Controls.Add(Me.lblHeader)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.pnlHeader.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlHeader.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.GradientStart = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.IconVisible = False
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.PanelIcon = Nothing
        Me.pnlHeader.Size = New System.Drawing.Size(875, 67)
        Me.pnlHeader.Style = ExtendedDotNET.Controls.BorderStyle.ExplorerBar
        Me.pnlHeader.TabIndex = 14
        Me.pnlHeader.TextAntialias = True
        '
        'picHeader
        '
        Me.picHeader.BackColor = System.Drawing.Color.Transparent
        Me.picHeader.Image = CType(resources.GetObject("picHeader.Image"), System.Drawing.Image)
        Me.picHeader.Location = New System.Drawing.Point(24, 8)
        Me.picHeader.Name = "picHeader"
        Me.picHeader.Size = New System.Drawing.Size(51, 50)
        Me.picHeader.TabIndex = 47
        Me.picHeader.TabStop = False
        '
        'xcmdClose
        '
        Me.xcmdClose.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.xcmdClose.BackColor = System.Drawing.Color.Transparent
        Me.xcmdClose.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.xcmdClose.BtnStyle = MyXPButton.emunType.XPStyle.XPExplorer
        Me.xcmdClose.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xcmdClose.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.xcmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.xcmdClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xcmdClose.ForeColor = System.Drawing.Color.Maroon
        Me.xcmdClose.Location = New System.Drawing.Point(736, 8)
        Me.xcmdClose.Name = "xcmdClose"
        Me.xcmdClose.Size = New System.Drawing.Size(118, 50)
        Me.xcmdClose.TabIndex = 46
        Me.xcmdClose.Text = "Close"
        Me.xcmdClose.UseVisualStyleBackColor = False
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Browallia New", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.Navy
        Me.lblHeader.Location = New System.Drawing.Point(100, 14)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(340, 38)
        Me.lblHeader.TabIndex = 3
        Me.lblHeader.Text = "Load Internet Account จาก CSV file"
        '
        'xcmdBrowseFile
        '
        Me.xcmdBrowseFile.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.xcmdBrowseFile.BackColor = System.Drawing.Color.Transparent
        Me.xcmdBrowseFile.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.xcmdBrowseFile.BtnStyle = MyXPButton.emunType.XPStyle.XPTaskBar
        Me.xcmdBrowseFile.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xcmdBrowseFile.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.xcmdBrowseFile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.xcmdBrowseFile.ForeColor = System.Drawing.Color.Navy
        Me.xcmdBrowseFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.xcmdBrowseFile.Location = New System.Drawing.Point(575, 74)
        Me.xcmdBrowseFile.Name = "xcmdBrowseFile"
        Me.xcmdBrowseFile.Size = New System.Drawing.Size(96, 35)
        Me.xcmdBrowseFile.TabIndex = 4
        Me.xcmdBrowseFile.Text = "Browse..."
        Me.xcmdBrowseFile.UseVisualStyleBackColor = False
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(162, 80)
        Me.txtFilePath.MaxLength = 6
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(407, 22)
        Me.txtFilePath.TabIndex = 3
        '
        'lblBrowseFile
        '
        Me.lblBrowseFile.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblBrowseFile.ForeColor = System.Drawing.Color.Navy
        Me.lblBrowseFile.Location = New System.Drawing.Point(21, 80)
        Me.lblBrowseFile.Name = "lblBrowseFile"
        Me.lblBrowseFile.Size = New System.Drawing.Size(135, 22)
        Me.lblBrowseFile.TabIndex = 66
        Me.lblBrowseFile.Text = "Load File :"
        '
        'lvwDisplayAccount
        '
        Me.lvwDisplayAccount.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdAccountNo, Me.chdUserName, Me.chdPassword, Me.chdNoMinute, Me.chdExpireDate, Me.chdAccountNote, Me.chdError})
        Me.lvwDisplayAccount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwDisplayAccount.ForeColor = System.Drawing.Color.Navy
        Me.lvwDisplayAccount.GridLines = True
        Me.lvwDisplayAccount.Location = New System.Drawing.Point(6, 113)
        Me.lvwDisplayAccount.Name = "lvwDisplayAccount"
        Me.lvwDisplayAccount.Size = New System.Drawing.Size(863, 384)
        Me.lvwDisplayAccount.TabIndex = 67
        Me.lvwDisplayAccount.UseCompatibleStateImageBehavior = False
        Me.lvwDisplayAccount.View = System.Windows.Forms.View.Details
        '
        'chdAccountNo
        '
        Me.chdAccountNo.Text = ""
        Me.chdAccountNo.Width = 50
        '
        'chdUserName
        '
        Me.chdUserName.Text = "User Name"
        Me.chdUserName.Width = 140
        '
        'chdPassword
        '
        Me.chdPassword.Text = "Password"
        Me.chdPassword.Width = 131
        '
        'chdNoMinute
        '
        Me.chdNoMinute.Text = "Minutes"
        Me.chdNoMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdNoMinute.Width = 95
        '
        'chdExpireDate
        '
        Me.chdExpireDate.Text = "Expire"
        Me.chdExpireDate.Width = 120
        '
        'chdAccountNote
        '
        Me.chdAccountNote.Text = "Note"
        Me.chdAccountNote.Width = 185
        '
        'chdError
        '
        Me.chdError.Text = ""
        Me.chdError.Width = 112
        '
        'xcmdLoadFile
        '
        Me.xcmdLoadFile.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.xcmdLoadFile.BackColor = System.Drawing.Color.Transparent
        Me.xcmdLoadFile.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.xcmdLoadFile.BtnStyle = MyXPButton.emunType.XPStyle.XPTaskBar
        Me.xcmdLoadFile.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xcmdLoadFile.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.xcmdLoadFile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.xcmdLoadFile.ForeColor = System.Drawing.Color.Navy
        Me.xcmdLoadFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.xcmdLoadFile.Location = New System.Drawing.Point(677, 74)
        Me.xcmdLoadFile.Name = "xcmdLoadFile"
        Me.xcmdLoadFile.Size = New System.Drawing.Size(96, 35)
        Me.xcmdLoadFile.TabIndex = 68
        Me.xcmdLoadFile.Text = "Load"
        Me.xcmdLoadFile.UseVisualStyleBackColor = False
        '
        'xcmdInsertAccount
        '
        Me.xcmdInsertAccount.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.xcmdInsertAccount.BackColor = System.Drawing.Color.Transparent
        Me.xcmdInsertAccount.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.xcmdInsertAccount.BtnStyle = MyXPButton.emunType.XPStyle.XPTaskBar
        Me.xcmdInsertAccount.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xcmdInsertAccount.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.xcmdInsertAccount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xcmdInsertAccount.ForeColor = System.Drawing.Color.Navy
        Me.xcmdInsertAccount.Image = CType(resources.GetObject("xcmdInsertAccount.Image"), System.Drawing.Image)
        Me.xcmdInsertAccount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.xcmdInsertAccount.Location = New System.Drawing.Point(336, 512)
        Me.xcmdInsertAccount.Name = "xcmdInsertAccount"
        Me.xcmdInsertAccount.Size = New System.Drawing.Size(202, 46)
        Me.xcmdInsertAccount.TabIndex = 69
        Me.xcmdInsertAccount.Text = "บันทึกลงฐานข้อมูล"
        Me.xcmdInsertAccount.UseVisualStyleBackColor = False
        '
        'ofdlgLoadFile
        '
        Me.ofdlgLoadFile.Filter = "CSV File|*.csv"
        Me.ofdlgLoadFile.Title = "Load File For Internet Account"
        '
        'pbrImportData
        '
        Me.pbrImportData.Location = New System.Drawing.Point(37, 232)
        Me.pbrImportData.Name = "pbrImportData"
        Me.pbrImportData.Size = New System.Drawing.Size(803, 31)
        Me.pbrImportData.TabIndex = 70
        Me.pbrImportData.Visible = False
        '
        'frmInsertHotSpotAccount
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(875, 569)
        Me.Controls.Add(Me.pbrImportData)
        Me.Controls.Add(Me.xcmdInsertAccount)
        Me.Controls.Add(Me.xcmdLoadFile)
        Me.Controls.Add(Me.lvwDisplayAccount)
        Me.Controls.Add(Me.lblBrowseFile)
        Me.Controls.Add(Me.xcmdBrowseFile)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.txtFilePath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInsertHotSpotAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Insert HotSpot Internet Account"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.picHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As ExtendedDotNET.Controls.Panels.Panel
    Friend WithEvents picHeader As System.Windows.Forms.PictureBox
    Friend WithEvents xcmdClose As MyXPButton.MyXPButton
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents xcmdBrowseFile As MyXPButton.MyXPButton
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblBrowseFile As System.Windows.Forms.Label
    Friend WithEvents lvwDisplayAccount As System.Windows.Forms.ListView
    Friend WithEvents chdAccountNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdUserName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdPassword As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdNoMinute As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdExpireDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdAccountNote As System.Windows.Forms.ColumnHeader
    Friend WithEvents xcmdLoadFile As MyXPButton.MyXPButton
    Friend WithEvents xcmdInsertAccount As MyXPButton.MyXPButton
    Friend WithEvents pbrImportData As System.Windows.Forms.ProgressBar
    Friend WithEvents chdError As System.Windows.Forms.ColumnHeader
    Friend WithEvents ofdlgLoadFile As System.Windows.Forms.OpenFileDialog
End Class
