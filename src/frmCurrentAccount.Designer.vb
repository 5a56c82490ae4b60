<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrentAccount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlHeader As ExtendedDotNET.Controls.Panels.Panel
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents cmdClose As MyXPButton.MyXPButton
    Friend WithEvents lvwDisplayAccount As System.Windows.Forms.ListView
    Friend WithEvents chdAccountNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdUserName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdPassword As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdNoMinute As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdExpireDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdAccountNote As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblNoOfAccount As System.Windows.Forms.Label
    Friend WithEvents txtNoOfAccount As System.Windows.Forms.TextBox
    Friend WithEvents xcmdInsertAccount As MyXPButton.MyXPButton
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents xcmdDeleteAccount As MyXPButton.MyXPButton
    Friend WithEvents picHeader As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCurrentAccount))
        Me.pnlHeader = New ExtendedDotNET.Controls.Panels.Panel
        Me.picHeader = New System.Windows.Forms.PictureBox
        Me.cmdClose = New MyXPButton.MyXPButton
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lvwDisplayAccount = New System.Windows.Forms.ListView
        Me.chdAccountNo = New System.Windows.Forms.ColumnHeader
        Me.chdUserName = New System.Windows.Forms.ColumnHeader
        Me.chdPassword = New System.Windows.Forms.ColumnHeader
        Me.chdNoMinute = New System.Windows.Forms.ColumnHeader
        Me.chdExpireDate = New System.Windows.Forms.ColumnHeader
        Me.chdAccountNote = New System.Windows.Forms.ColumnHeader
        Me.lblNoOfAccount = New System.Windows.Forms.Label
        Me.txtNoOfAccount = New System.Windows.Forms.TextBox
        Me.xcmdInsertAccount = New MyXPButton.MyXPButton
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.xcmdDeleteAccount = New MyXPButton.MyXPButton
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
        Me.pnlHeader.Controls.Add(Me.cmdClose)
        Me.pnlHeader.Controls.Add(Me.lblHeader)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Font = New System.Drawing.Font("Arial", 14.0!)
        Me.pnlHeader.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlHeader.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.GradientStart = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.IconVisible = False
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.PanelIcon = Nothing
        Me.pnlHeader.Size = New System.Drawing.Size(789, 67)
        Me.pnlHeader.Style = ExtendedDotNET.Controls.BorderStyle.Style2003
        Me.pnlHeader.TabIndex = 0
        Me.pnlHeader.TextAntialias = True
        '
        'picHeader
        '
        Me.picHeader.BackColor = System.Drawing.Color.Transparent
        Me.picHeader.Image = CType(resources.GetObject("picHeader.Image"), System.Drawing.Image)
        Me.picHeader.Location = New System.Drawing.Point(14, 9)
        Me.picHeader.Name = "picHeader"
        Me.picHeader.Size = New System.Drawing.Size(51, 50)
        Me.picHeader.TabIndex = 48
        Me.picHeader.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.cmdClose.BtnStyle = MyXPButton.emunType.XPStyle.Style2
        Me.cmdClose.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.cmdClose.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Maroon
        Me.cmdClose.Location = New System.Drawing.Point(671, 9)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 43)
        Me.cmdClose.TabIndex = 47
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Browallia New", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.Navy
        Me.lblHeader.Location = New System.Drawing.Point(71, 14)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(244, 38)
        Me.lblHeader.TabIndex = 3
        Me.lblHeader.Text = "Current Internet Account"
        '
        'lvwDisplayAccount
        '
        Me.lvwDisplayAccount.CheckBoxes = True
        Me.lvwDisplayAccount.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdAccountNo, Me.chdUserName, Me.chdPassword, Me.chdNoMinute, Me.chdExpireDate, Me.chdAccountNote})
        Me.lvwDisplayAccount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwDisplayAccount.ForeColor = System.Drawing.Color.Navy
        Me.lvwDisplayAccount.GridLines = True
        Me.lvwDisplayAccount.Location = New System.Drawing.Point(13, 147)
        Me.lvwDisplayAccount.Name = "lvwDisplayAccount"
        Me.lvwDisplayAccount.Size = New System.Drawing.Size(764, 422)
        Me.lvwDisplayAccount.TabIndex = 68
        Me.lvwDisplayAccount.UseCompatibleStateImageBehavior = False
        Me.lvwDisplayAccount.View = System.Windows.Forms.View.Details
        '
        'chdAccountNo
        '
        Me.chdAccountNo.Text = ""
        Me.chdAccountNo.Width = 49
        '
        'chdUserName
        '
        Me.chdUserName.Text = "User Name"
        Me.chdUserName.Width = 146
        '
        'chdPassword
        '
        Me.chdPassword.Text = "Password"
        Me.chdPassword.Width = 137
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
        'lblNoOfAccount
        '
        Me.lblNoOfAccount.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblNoOfAccount.ForeColor = System.Drawing.Color.Navy
        Me.lblNoOfAccount.Location = New System.Drawing.Point(11, 82)
        Me.lblNoOfAccount.Name = "lblNoOfAccount"
        Me.lblNoOfAccount.Size = New System.Drawing.Size(187, 22)
        Me.lblNoOfAccount.TabIndex = 75
        Me.lblNoOfAccount.Text = "จำนวน Account ปัจจุบัน"
        '
        'txtNoOfAccount
        '
        Me.txtNoOfAccount.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfAccount.Location = New System.Drawing.Point(204, 80)
        Me.txtNoOfAccount.MaxLength = 6
        Me.txtNoOfAccount.Name = "txtNoOfAccount"
        Me.txtNoOfAccount.ReadOnly = True
        Me.txtNoOfAccount.Size = New System.Drawing.Size(65, 27)
        Me.txtNoOfAccount.TabIndex = 74
        Me.txtNoOfAccount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'xcmdInsertAccount
        '
        Me.xcmdInsertAccount.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.xcmdInsertAccount.BackColor = System.Drawing.Color.Transparent
        Me.xcmdInsertAccount.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.xcmdInsertAccount.BtnStyle = MyXPButton.emunType.XPStyle.Style3
        Me.xcmdInsertAccount.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xcmdInsertAccount.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.xcmdInsertAccount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.xcmdInsertAccount.ForeColor = System.Drawing.Color.Navy
        Me.xcmdInsertAccount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.xcmdInsertAccount.Location = New System.Drawing.Point(304, 76)
        Me.xcmdInsertAccount.Name = "xcmdInsertAccount"
        Me.xcmdInsertAccount.Size = New System.Drawing.Size(145, 35)
        Me.xcmdInsertAccount.TabIndex = 78
        Me.xcmdInsertAccount.Text = "Insert Account"
        Me.xcmdInsertAccount.UseVisualStyleBackColor = False
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.ForeColor = System.Drawing.Color.Navy
        Me.chkSelectAll.Location = New System.Drawing.Point(25, 121)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(87, 20)
        Me.chkSelectAll.TabIndex = 79
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'xcmdDeleteAccount
        '
        Me.xcmdDeleteAccount.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.xcmdDeleteAccount.BackColor = System.Drawing.Color.Transparent
        Me.xcmdDeleteAccount.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.xcmdDeleteAccount.BtnStyle = MyXPButton.emunType.XPStyle.Style3
        Me.xcmdDeleteAccount.ButtonColorA = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xcmdDeleteAccount.ButtonColorB = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.xcmdDeleteAccount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.xcmdDeleteAccount.ForeColor = System.Drawing.Color.Navy
        Me.xcmdDeleteAccount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.xcmdDeleteAccount.Location = New System.Drawing.Point(25, 575)
        Me.xcmdDeleteAccount.Name = "xcmdDeleteAccount"
        Me.xcmdDeleteAccount.Size = New System.Drawing.Size(145, 35)
        Me.xcmdDeleteAccount.TabIndex = 80
        Me.xcmdDeleteAccount.Text = "Delete Account"
        Me.xcmdDeleteAccount.UseVisualStyleBackColor = False
        '
        'frmCurrentAccount
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(789, 622)
        Me.Controls.Add(Me.xcmdDeleteAccount)
        Me.Controls.Add(Me.chkSelectAll)
        Me.Controls.Add(Me.xcmdInsertAccount)
        Me.Controls.Add(Me.lblNoOfAccount)
        Me.Controls.Add(Me.txtNoOfAccount)
        Me.Controls.Add(Me.lvwDisplayAccount)
        Me.Controls.Add(Me.pnlHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCurrentAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Internet Account"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.picHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
