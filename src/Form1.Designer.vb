<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Me.AdminLabel = New System.Windows.Forms.Label()
    Me.AdminPicture = New System.Windows.Forms.PictureBox()
    Me.L1 = New System.Windows.Forms.Label()
    Me.L2 = New System.Windows.Forms.Label()
    Me.L3 = New System.Windows.Forms.Label()
    Me.L4 = New System.Windows.Forms.Label()
    Me.B1 = New System.Windows.Forms.Button()
    Me.MP_ShowInfo = New System.Windows.Forms.PictureBox()
    CType(Me.AdminPicture, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MP_ShowInfo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'AdminLabel
    '
    Me.AdminLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AdminLabel.ForeColor = System.Drawing.Color.Red
    Me.AdminLabel.Location = New System.Drawing.Point(12, 22)
    Me.AdminLabel.Name = "AdminLabel"
    Me.AdminLabel.Size = New System.Drawing.Size(297, 136)
    Me.AdminLabel.TabIndex = 119
    Me.AdminLabel.Text = resources.GetString("AdminLabel.Text")
    Me.AdminLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'AdminPicture
    '
    Me.AdminPicture.BackColor = System.Drawing.Color.Transparent
    Me.AdminPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.AdminPicture.Image = CType(resources.GetObject("AdminPicture.Image"), System.Drawing.Image)
    Me.AdminPicture.Location = New System.Drawing.Point(315, 22)
    Me.AdminPicture.Name = "AdminPicture"
    Me.AdminPicture.Size = New System.Drawing.Size(268, 136)
    Me.AdminPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.AdminPicture.TabIndex = 120
    Me.AdminPicture.TabStop = False
    '
    'L1
    '
    Me.L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.L1.ForeColor = System.Drawing.Color.Blue
    Me.L1.Location = New System.Drawing.Point(12, 309)
    Me.L1.Name = "L1"
    Me.L1.Size = New System.Drawing.Size(571, 72)
    Me.L1.TabIndex = 121
    Me.L1.Text = resources.GetString("L1.Text")
    Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'L2
    '
    Me.L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.L2.ForeColor = System.Drawing.Color.Blue
    Me.L2.Location = New System.Drawing.Point(12, 381)
    Me.L2.Name = "L2"
    Me.L2.Size = New System.Drawing.Size(571, 103)
    Me.L2.TabIndex = 122
    Me.L2.Text = resources.GetString("L2.Text")
    Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'L3
    '
    Me.L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.L3.ForeColor = System.Drawing.Color.Black
    Me.L3.Location = New System.Drawing.Point(11, 177)
    Me.L3.Name = "L3"
    Me.L3.Size = New System.Drawing.Size(269, 47)
    Me.L3.TabIndex = 123
    Me.L3.Text = "Current Font Cache Status :"
    Me.L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'L4
    '
    Me.L4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.L4.ForeColor = System.Drawing.Color.Black
    Me.L4.Location = New System.Drawing.Point(286, 177)
    Me.L4.Name = "L4"
    Me.L4.Size = New System.Drawing.Size(296, 47)
    Me.L4.TabIndex = 124
    Me.L4.Text = "ENABLED"
    Me.L4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'B1
    '
    Me.B1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.B1.Image = CType(resources.GetObject("B1.Image"), System.Drawing.Image)
    Me.B1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.B1.Location = New System.Drawing.Point(194, 248)
    Me.B1.Name = "B1"
    Me.B1.Size = New System.Drawing.Size(209, 40)
    Me.B1.TabIndex = 200
    Me.B1.Text = "    Disable Font Cache"
    Me.B1.UseVisualStyleBackColor = True
    '
    'MP_ShowInfo
    '
    Me.MP_ShowInfo.BackColor = System.Drawing.Color.Transparent
    Me.MP_ShowInfo.Image = CType(resources.GetObject("MP_ShowInfo.Image"), System.Drawing.Image)
    Me.MP_ShowInfo.Location = New System.Drawing.Point(549, 256)
    Me.MP_ShowInfo.Name = "MP_ShowInfo"
    Me.MP_ShowInfo.Size = New System.Drawing.Size(33, 32)
    Me.MP_ShowInfo.TabIndex = 201
    Me.MP_ShowInfo.TabStop = False
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(606, 307)
    Me.Controls.Add(Me.MP_ShowInfo)
    Me.Controls.Add(Me.B1)
    Me.Controls.Add(Me.L4)
    Me.Controls.Add(Me.L3)
    Me.Controls.Add(Me.L2)
    Me.Controls.Add(Me.L1)
    Me.Controls.Add(Me.AdminPicture)
    Me.Controls.Add(Me.AdminLabel)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Form1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Zalvavan Font Cache Registy Editor (To Fix Tun Font Size Issues)"
    CType(Me.AdminPicture, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MP_ShowInfo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents AdminLabel As System.Windows.Forms.Label
  Friend WithEvents AdminPicture As System.Windows.Forms.PictureBox
  Friend WithEvents L1 As System.Windows.Forms.Label
  Friend WithEvents L2 As System.Windows.Forms.Label
  Friend WithEvents L3 As System.Windows.Forms.Label
  Friend WithEvents L4 As System.Windows.Forms.Label
  Friend WithEvents B1 As System.Windows.Forms.Button
  Friend WithEvents MP_ShowInfo As System.Windows.Forms.PictureBox

End Class
