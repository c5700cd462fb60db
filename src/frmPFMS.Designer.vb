<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPFMS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPFMS))
        Me.lblDaysLeft = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblActivationDate = New System.Windows.Forms.Label()
        Me.lblExpireDate = New System.Windows.Forms.Label()
        Me.lblUserId = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblDistrict = New System.Windows.Forms.Label()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.lblBlockMuni = New System.Windows.Forms.Label()
        Me.lblRemark = New System.Windows.Forms.Label()
        Me.lblPlan = New System.Windows.Forms.Label()
        Me.lblHello = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDaysLeft
        '
        Me.lblDaysLeft.AutoSize = True
        Me.lblDaysLeft.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysLeft.Location = New System.Drawing.Point(427, 47)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(152, 15)
        Me.lblDaysLeft.TabIndex = 18
        Me.lblDaysLeft.Text = "Licence : 15 day(s) left"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Silver
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnClose.Location = New System.Drawing.Point(570, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 31)
        Me.Panel1.TabIndex = 20
        '
        'lblActivationDate
        '
        Me.lblActivationDate.AutoSize = True
        Me.lblActivationDate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationDate.Location = New System.Drawing.Point(12, 47)
        Me.lblActivationDate.Name = "lblActivationDate"
        Me.lblActivationDate.Size = New System.Drawing.Size(204, 15)
        Me.lblActivationDate.TabIndex = 21
        Me.lblActivationDate.Text = "Date of Activation : 04/04/2022"
        '
        'lblExpireDate
        '
        Me.lblExpireDate.AutoSize = True
        Me.lblExpireDate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpireDate.Location = New System.Drawing.Point(12, 78)
        Me.lblExpireDate.Name = "lblExpireDate"
        Me.lblExpireDate.Size = New System.Drawing.Size(180, 15)
        Me.lblExpireDate.TabIndex = 22
        Me.lblExpireDate.Text = "Date of Expire : 04/04/2022"
        '
        'lblUserId
        '
        Me.lblUserId.AutoSize = True
        Me.lblUserId.Location = New System.Drawing.Point(39, 272)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Size = New System.Drawing.Size(40, 13)
        Me.lblUserId.TabIndex = 25
        Me.lblUserId.Text = "User id"
        Me.lblUserId.Visible = False
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(39, 298)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(32, 13)
        Me.lblState.TabIndex = 26
        Me.lblState.Text = "State"
        '
        'lblDistrict
        '
        Me.lblDistrict.AutoSize = True
        Me.lblDistrict.Location = New System.Drawing.Point(39, 321)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.Size = New System.Drawing.Size(39, 13)
        Me.lblDistrict.TabIndex = 27
        Me.lblDistrict.Text = "District"
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(449, 272)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(130, 44)
        Me.btnActivate.TabIndex = 28
        Me.btnActivate.Text = "&Activate Now"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'lblBlockMuni
        '
        Me.lblBlockMuni.AutoSize = True
        Me.lblBlockMuni.Location = New System.Drawing.Point(39, 347)
        Me.lblBlockMuni.Name = "lblBlockMuni"
        Me.lblBlockMuni.Size = New System.Drawing.Size(34, 13)
        Me.lblBlockMuni.TabIndex = 29
        Me.lblBlockMuni.Text = "Block"
        '
        'lblRemark
        '
        Me.lblRemark.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblRemark.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRemark.Font = New System.Drawing.Font("Bookman Old Style", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.ForeColor = System.Drawing.Color.White
        Me.lblRemark.Location = New System.Drawing.Point(0, 379)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(600, 21)
        Me.lblRemark.TabIndex = 30
        Me.lblRemark.Text = "Remark"
        Me.lblRemark.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlan
        '
        Me.lblPlan.AutoSize = True
        Me.lblPlan.Location = New System.Drawing.Point(39, 244)
        Me.lblPlan.Name = "lblPlan"
        Me.lblPlan.Size = New System.Drawing.Size(28, 13)
        Me.lblPlan.TabIndex = 31
        Me.lblPlan.Text = "Plan"
        Me.lblPlan.Visible = False
        '
        'lblHello
        '
        Me.lblHello.AutoSize = True
        Me.lblHello.Font = New System.Drawing.Font("Century Schoolbook", 26.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHello.ForeColor = System.Drawing.Color.YellowGreen
        Me.lblHello.Location = New System.Drawing.Point(34, 122)
        Me.lblHello.Name = "lblHello"
        Me.lblHello.Size = New System.Drawing.Size(123, 40)
        Me.lblHello.TabIndex = 32
        Me.lblHello.Text = "Hello,"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Font = New System.Drawing.Font("Century Schoolbook", 26.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(35, 172)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(209, 40)
        Me.lblUserName.TabIndex = 33
        Me.lblUserName.Text = "Demo User"
        '
        'frmPFMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.lblHello)
        Me.Controls.Add(Me.lblPlan)
        Me.Controls.Add(Me.lblRemark)
        Me.Controls.Add(Me.lblBlockMuni)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.lblDistrict)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblUserId)
        Me.Controls.Add(Me.lblExpireDate)
        Me.Controls.Add(Me.lblActivationDate)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblDaysLeft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(600, 400)
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmPFMS"
        Me.Text = "frmPFMS"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDaysLeft As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblActivationDate As Label
    Friend WithEvents lblExpireDate As Label
    Friend WithEvents lblUserId As Label
    Friend WithEvents lblState As Label
    Friend WithEvents lblDistrict As Label
    Friend WithEvents btnActivate As Button
    Friend WithEvents lblBlockMuni As Label
    Friend WithEvents lblRemark As Label
    Friend WithEvents lblPlan As Label
    Friend WithEvents lblHello As Label
    Friend WithEvents lblUserName As Label
End Class
