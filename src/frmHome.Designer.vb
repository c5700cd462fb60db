<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHome))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCashBook = New System.Windows.Forms.Button()
        Me.btnDownloadTemplete = New System.Windows.Forms.Button()
        Me.btnTutorialVideo = New System.Windows.Forms.Button()
        Me.btnStockRegister = New System.Windows.Forms.Button()
        Me.btnLogOut = New System.Windows.Forms.Button()
        Me.btnChangePwd = New System.Windows.Forms.Button()
        Me.btnUploadSchoolList = New System.Windows.Forms.Button()
        Me.btnAutomateProcess = New System.Windows.Forms.Button()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.btnDasboard = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pbCrown = New System.Windows.Forms.PictureBox()
        Me.lbAppTitle = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlContent = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pbCrown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.btnCashBook)
        Me.Panel1.Controls.Add(Me.btnDownloadTemplete)
        Me.Panel1.Controls.Add(Me.btnTutorialVideo)
        Me.Panel1.Controls.Add(Me.btnStockRegister)
        Me.Panel1.Controls.Add(Me.btnLogOut)
        Me.Panel1.Controls.Add(Me.btnChangePwd)
        Me.Panel1.Controls.Add(Me.btnUploadSchoolList)
        Me.Panel1.Controls.Add(Me.btnAutomateProcess)
        Me.Panel1.Controls.Add(Me.btnActivate)
        Me.Panel1.Controls.Add(Me.btnDasboard)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(158, 400)
        Me.Panel1.TabIndex = 0
        '
        'btnCashBook
        '
        Me.btnCashBook.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnCashBook.Enabled = False
        Me.btnCashBook.FlatAppearance.BorderSize = 0
        Me.btnCashBook.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCashBook.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCashBook.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnCashBook.Location = New System.Drawing.Point(0, 83)
        Me.btnCashBook.Name = "btnCashBook"
        Me.btnCashBook.Size = New System.Drawing.Size(158, 35)
        Me.btnCashBook.TabIndex = 11
        Me.btnCashBook.Text = "CashBook (PFMS)"
        Me.btnCashBook.UseVisualStyleBackColor = False
        '
        'btnDownloadTemplete
        '
        Me.btnDownloadTemplete.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnDownloadTemplete.Enabled = False
        Me.btnDownloadTemplete.FlatAppearance.BorderSize = 0
        Me.btnDownloadTemplete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadTemplete.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownloadTemplete.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnDownloadTemplete.Location = New System.Drawing.Point(0, 203)
        Me.btnDownloadTemplete.Name = "btnDownloadTemplete"
        Me.btnDownloadTemplete.Size = New System.Drawing.Size(158, 35)
        Me.btnDownloadTemplete.TabIndex = 3
        Me.btnDownloadTemplete.Text = "Profile"
        Me.btnDownloadTemplete.UseVisualStyleBackColor = False
        '
        'btnTutorialVideo
        '
        Me.btnTutorialVideo.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnTutorialVideo.FlatAppearance.BorderSize = 0
        Me.btnTutorialVideo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTutorialVideo.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTutorialVideo.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnTutorialVideo.Location = New System.Drawing.Point(3, 363)
        Me.btnTutorialVideo.Name = "btnTutorialVideo"
        Me.btnTutorialVideo.Size = New System.Drawing.Size(158, 35)
        Me.btnTutorialVideo.TabIndex = 7
        Me.btnTutorialVideo.Text = "Tutorial Videos"
        Me.btnTutorialVideo.UseVisualStyleBackColor = False
        '
        'btnStockRegister
        '
        Me.btnStockRegister.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnStockRegister.Enabled = False
        Me.btnStockRegister.FlatAppearance.BorderSize = 0
        Me.btnStockRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStockRegister.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockRegister.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnStockRegister.Location = New System.Drawing.Point(0, 123)
        Me.btnStockRegister.Name = "btnStockRegister"
        Me.btnStockRegister.Size = New System.Drawing.Size(158, 35)
        Me.btnStockRegister.TabIndex = 8
        Me.btnStockRegister.Text = "Stock Register"
        Me.btnStockRegister.UseVisualStyleBackColor = False
        '
        'btnLogOut
        '
        Me.btnLogOut.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnLogOut.FlatAppearance.BorderSize = 0
        Me.btnLogOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogOut.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogOut.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnLogOut.Location = New System.Drawing.Point(0, 323)
        Me.btnLogOut.Name = "btnLogOut"
        Me.btnLogOut.Size = New System.Drawing.Size(158, 35)
        Me.btnLogOut.TabIndex = 10
        Me.btnLogOut.Text = "Log Out"
        Me.btnLogOut.UseVisualStyleBackColor = False
        '
        'btnChangePwd
        '
        Me.btnChangePwd.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnChangePwd.FlatAppearance.BorderSize = 0
        Me.btnChangePwd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChangePwd.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangePwd.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnChangePwd.Location = New System.Drawing.Point(0, 283)
        Me.btnChangePwd.Name = "btnChangePwd"
        Me.btnChangePwd.Size = New System.Drawing.Size(158, 35)
        Me.btnChangePwd.TabIndex = 9
        Me.btnChangePwd.Text = "Change Password"
        Me.btnChangePwd.UseVisualStyleBackColor = False
        '
        'btnUploadSchoolList
        '
        Me.btnUploadSchoolList.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnUploadSchoolList.Enabled = False
        Me.btnUploadSchoolList.FlatAppearance.BorderSize = 0
        Me.btnUploadSchoolList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUploadSchoolList.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUploadSchoolList.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnUploadSchoolList.Location = New System.Drawing.Point(0, 243)
        Me.btnUploadSchoolList.Name = "btnUploadSchoolList"
        Me.btnUploadSchoolList.Size = New System.Drawing.Size(158, 35)
        Me.btnUploadSchoolList.TabIndex = 2
        Me.btnUploadSchoolList.Text = "Earn with Us"
        Me.btnUploadSchoolList.UseVisualStyleBackColor = False
        '
        'btnAutomateProcess
        '
        Me.btnAutomateProcess.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnAutomateProcess.FlatAppearance.BorderSize = 0
        Me.btnAutomateProcess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutomateProcess.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutomateProcess.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnAutomateProcess.Location = New System.Drawing.Point(0, 43)
        Me.btnAutomateProcess.Name = "btnAutomateProcess"
        Me.btnAutomateProcess.Size = New System.Drawing.Size(158, 35)
        Me.btnAutomateProcess.TabIndex = 4
        Me.btnAutomateProcess.Text = "Automate MIS"
        Me.btnAutomateProcess.UseVisualStyleBackColor = False
        '
        'btnActivate
        '
        Me.btnActivate.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnActivate.Enabled = False
        Me.btnActivate.FlatAppearance.BorderSize = 0
        Me.btnActivate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActivate.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnActivate.Location = New System.Drawing.Point(0, 163)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(158, 35)
        Me.btnActivate.TabIndex = 5
        Me.btnActivate.Text = "Fund Register"
        Me.btnActivate.UseVisualStyleBackColor = False
        '
        'btnDasboard
        '
        Me.btnDasboard.BackColor = System.Drawing.SystemColors.GrayText
        Me.btnDasboard.FlatAppearance.BorderSize = 0
        Me.btnDasboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDasboard.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDasboard.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnDasboard.Location = New System.Drawing.Point(0, 3)
        Me.btnDasboard.Name = "btnDasboard"
        Me.btnDasboard.Size = New System.Drawing.Size(158, 35)
        Me.btnDasboard.TabIndex = 1
        Me.btnDasboard.Text = "Dashboard"
        Me.btnDasboard.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AllowDrop = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Controls.Add(Me.pbCrown)
        Me.Panel2.Controls.Add(Me.lbAppTitle)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.btnMin)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(759, 40)
        Me.Panel2.TabIndex = 1
        '
        'pbCrown
        '
        Me.pbCrown.BackColor = System.Drawing.SystemColors.HotTrack
        Me.pbCrown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbCrown.Image = Global.PM_POSHAN_MIS_PRO.My.Resources.Resources.Crwon_blue
        Me.pbCrown.Location = New System.Drawing.Point(400, 6)
        Me.pbCrown.Name = "pbCrown"
        Me.pbCrown.Size = New System.Drawing.Size(54, 34)
        Me.pbCrown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCrown.TabIndex = 5
        Me.pbCrown.TabStop = False
        Me.pbCrown.Visible = False
        '
        'lbAppTitle
        '
        Me.lbAppTitle.AutoSize = True
        Me.lbAppTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAppTitle.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lbAppTitle.Location = New System.Drawing.Point(47, 6)
        Me.lbAppTitle.Name = "lbAppTitle"
        Me.lbAppTitle.Size = New System.Drawing.Size(309, 29)
        Me.lbAppTitle.TabIndex = 4
        Me.lbAppTitle.Text = "PM-POSHAN MIS Pro 3.0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.PM_POSHAN_MIS_PRO.My.Resources.Resources.app_logo_3_copy
        Me.PictureBox1.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'btnMin
        '
        Me.btnMin.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnMin.FlatAppearance.BorderSize = 0
        Me.btnMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMin.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnMin.Location = New System.Drawing.Point(686, 7)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(30, 30)
        Me.btnMin.TabIndex = 3
        Me.btnMin.Text = "-"
        Me.btnMin.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnClose.Location = New System.Drawing.Point(722, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 440)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(759, 30)
        Me.Panel3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "2022-2023"
        '
        'pnlContent
        '
        Me.pnlContent.Controls.Add(Me.Panel5)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(158, 40)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(601, 400)
        Me.pnlContent.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gray
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(599, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(2, 400)
        Me.Panel5.TabIndex = 0
        '
        'frmHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(759, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pbCrown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnMin As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnDasboard As Button
    Friend WithEvents btnAutomateProcess As Button
    Friend WithEvents btnDownloadTemplete As Button
    Friend WithEvents btnUploadSchoolList As Button
    Friend WithEvents btnTutorialVideo As Button
    Friend WithEvents btnActivate As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents lbAppTitle As Label
    Friend WithEvents pnlContent As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents pbCrown As PictureBox
    Friend WithEvents btnStockRegister As Button
    Friend WithEvents btnChangePwd As Button
    Friend WithEvents btnLogOut As Button
    Friend WithEvents btnCashBook As Button
End Class
