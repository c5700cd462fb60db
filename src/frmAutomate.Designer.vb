<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutomate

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
        Me.lblOff = New System.Windows.Forms.Label()
        Me.txtOff = New System.Windows.Forms.TextBox()
        Me.btnOff = New System.Windows.Forms.Button()
        Me.lblOn = New System.Windows.Forms.Label()
        Me.txtOn = New System.Windows.Forms.TextBox()
        Me.btnOn = New System.Windows.Forms.Button()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblOff
        '
        Me.lblOff.AutoSize = True
        Me.lblOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOff.Location = New System.Drawing.Point(26, 50)
        Me.lblOff.Name = "lblOff"
        Me.lblOff.Size = New System.Drawing.Size(250, 20)
        Me.lblOff.TabIndex = 0
        Me.lblOff.Text = "Monthly Data Entry Sheet (offline)"
        '
        'txtOff
        '
        Me.txtOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOff.Location = New System.Drawing.Point(30, 75)
        Me.txtOff.Name = "txtOff"
        Me.txtOff.ReadOnly = True
        Me.txtOff.Size = New System.Drawing.Size(440, 22)
        Me.txtOff.TabIndex = 1
        '
        'btnOff
        '
        Me.btnOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOff.Location = New System.Drawing.Point(480, 72)
        Me.btnOff.Name = "btnOff"
        Me.btnOff.Size = New System.Drawing.Size(90, 28)
        Me.btnOff.TabIndex = 2
        Me.btnOff.Text = "&Browse"
        Me.btnOff.UseVisualStyleBackColor = True
        '
        'lblOn
        '
        Me.lblOn.AutoSize = True
        Me.lblOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOn.Location = New System.Drawing.Point(26, 120)
        Me.lblOn.Name = "lblOn"
        Me.lblOn.Size = New System.Drawing.Size(250, 20)
        Me.lblOn.TabIndex = 3
        Me.lblOn.Text = "MIS Upload Workbook (trgmdm Offline Excel)"
        '
        'txtOn
        '
        Me.txtOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOn.Location = New System.Drawing.Point(30, 145)
        Me.txtOn.Name = "txtOn"
        Me.txtOn.ReadOnly = True
        Me.txtOn.Size = New System.Drawing.Size(440, 22)
        Me.txtOn.TabIndex = 4
        '
        'btnOn
        '
        Me.btnOn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOn.Location = New System.Drawing.Point(480, 142)
        Me.btnOn.Name = "btnOn"
        Me.btnOn.Size = New System.Drawing.Size(90, 28)
        Me.btnOn.TabIndex = 5
        Me.btnOn.Text = "B&rowse"
        Me.btnOn.UseVisualStyleBackColor = True
        '
        'btnGo
        '
        Me.btnGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGo.Location = New System.Drawing.Point(30, 195)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(156, 40)
        Me.btnGo.TabIndex = 6
        Me.btnGo.Text = "&Go"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(540, 60)
        Me.Label1.TabIndex = 7
        Me.Label1.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(30, 320)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(540, 23)
        Me.ProgressBar1.TabIndex = 8
        '
        'frmAutomate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.btnOn)
        Me.Controls.Add(Me.txtOn)
        Me.Controls.Add(Me.lblOn)
        Me.Controls.Add(Me.btnOff)
        Me.Controls.Add(Me.txtOff)
        Me.Controls.Add(Me.lblOff)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAutomate"
        Me.Text = "frmAutomate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOff As Label
    Friend WithEvents txtOff As TextBox
    Friend WithEvents btnOff As Button
    Friend WithEvents lblOn As Label
    Friend WithEvents txtOn As TextBox
    Friend WithEvents btnOn As Button
    Friend WithEvents btnGo As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
End Class
