<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Display
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Display))
        Me.SShow = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CommLbl = New System.Windows.Forms.Label
        Me.AddLbl = New System.Windows.Forms.Label
        Me.PlayLbl = New System.Windows.Forms.Label
        Me.NextLbl = New System.Windows.Forms.Label
        Me.BackLbl = New System.Windows.Forms.Label
        Me.SetLbl = New System.Windows.Forms.Label
        Me.StopLbl = New System.Windows.Forms.Label
        Me.Xlbl = New System.Windows.Forms.Label
        Me.PickFiles = New System.Windows.Forms.OpenFileDialog
        Me.YLbl = New System.Windows.Forms.Label
        Me.CLbl = New System.Windows.Forms.Label
        Me.PicBox = New System.Windows.Forms.PictureBox
        Me.ActivateBtnM = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SSI = New System.Windows.Forms.NumericUpDown
        Me.DelCBtn = New System.Windows.Forms.Button
        Me.EditCBtn = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SShow
        '
        Me.SShow.Enabled = True
        Me.SShow.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.Controls.Add(Me.CommLbl)
        Me.GroupBox1.Controls.Add(Me.AddLbl)
        Me.GroupBox1.Controls.Add(Me.PlayLbl)
        Me.GroupBox1.Controls.Add(Me.NextLbl)
        Me.GroupBox1.Controls.Add(Me.BackLbl)
        Me.GroupBox1.Controls.Add(Me.SetLbl)
        Me.GroupBox1.Controls.Add(Me.StopLbl)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(0, 397)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(852, 93)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controls"
        '
        'CommLbl
        '
        Me.CommLbl.BackColor = System.Drawing.Color.Transparent
        Me.CommLbl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommLbl.ForeColor = System.Drawing.Color.Black
        Me.CommLbl.Image = My.Resources.Resources.CCB
        Me.CommLbl.Location = New System.Drawing.Point(516, 16)
        Me.CommLbl.Name = "CommLbl"
        Me.CommLbl.Size = New System.Drawing.Size(67, 65)
        Me.CommLbl.TabIndex = 18
        Me.CommLbl.Tag = "Add Pictures"
        Me.CommLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddLbl
        '
        Me.AddLbl.BackColor = System.Drawing.Color.Transparent
        Me.AddLbl.Image = My.Resources.Resources.AddPicB
        Me.AddLbl.Location = New System.Drawing.Point(432, 16)
        Me.AddLbl.Name = "AddLbl"
        Me.AddLbl.Size = New System.Drawing.Size(67, 65)
        Me.AddLbl.TabIndex = 15
        Me.AddLbl.Tag = "Add Pictures"
        Me.AddLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlayLbl
        '
        Me.PlayLbl.BackColor = System.Drawing.Color.Transparent
        Me.PlayLbl.Image = My.Resources.Resources.SshowB
        Me.PlayLbl.Location = New System.Drawing.Point(96, 17)
        Me.PlayLbl.Name = "PlayLbl"
        Me.PlayLbl.Size = New System.Drawing.Size(67, 65)
        Me.PlayLbl.TabIndex = 3
        Me.PlayLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NextLbl
        '
        Me.NextLbl.BackColor = System.Drawing.Color.Transparent
        Me.NextLbl.Image = CType(resources.GetObject("NextLbl.Image"), System.Drawing.Image)
        Me.NextLbl.Location = New System.Drawing.Point(345, 17)
        Me.NextLbl.Name = "NextLbl"
        Me.NextLbl.Size = New System.Drawing.Size(67, 65)
        Me.NextLbl.TabIndex = 1
        Me.NextLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackLbl
        '
        Me.BackLbl.BackColor = System.Drawing.Color.Transparent
        Me.BackLbl.Image = My.Resources.Resources.BackB
        Me.BackLbl.Location = New System.Drawing.Point(13, 17)
        Me.BackLbl.Name = "BackLbl"
        Me.BackLbl.Size = New System.Drawing.Size(67, 65)
        Me.BackLbl.TabIndex = 2
        Me.BackLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetLbl
        '
        Me.SetLbl.BackColor = System.Drawing.Color.Transparent
        Me.SetLbl.Image = My.Resources.Resources.OptionsB
        Me.SetLbl.Location = New System.Drawing.Point(262, 17)
        Me.SetLbl.Name = "SetLbl"
        Me.SetLbl.Size = New System.Drawing.Size(67, 65)
        Me.SetLbl.TabIndex = 5
        Me.SetLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StopLbl
        '
        Me.StopLbl.BackColor = System.Drawing.Color.Transparent
        Me.StopLbl.Image = My.Resources.Resources.DeleteB
        Me.StopLbl.Location = New System.Drawing.Point(179, 17)
        Me.StopLbl.Name = "StopLbl"
        Me.StopLbl.Size = New System.Drawing.Size(67, 65)
        Me.StopLbl.TabIndex = 4
        Me.StopLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Xlbl
        '
        Me.Xlbl.AutoSize = True
        Me.Xlbl.ForeColor = System.Drawing.Color.White
        Me.Xlbl.Location = New System.Drawing.Point(802, 9)
        Me.Xlbl.Name = "Xlbl"
        Me.Xlbl.Size = New System.Drawing.Size(38, 13)
        Me.Xlbl.TabIndex = 7
        Me.Xlbl.Text = "Label2"
        Me.Xlbl.Visible = False
        '
        'PickFiles
        '
        Me.PickFiles.FileName = "OpenFileDialog1"
        Me.PickFiles.Multiselect = True
        '
        'YLbl
        '
        Me.YLbl.AutoSize = True
        Me.YLbl.ForeColor = System.Drawing.Color.White
        Me.YLbl.Location = New System.Drawing.Point(802, 33)
        Me.YLbl.Name = "YLbl"
        Me.YLbl.Size = New System.Drawing.Size(38, 13)
        Me.YLbl.TabIndex = 8
        Me.YLbl.Text = "Label3"
        Me.YLbl.Visible = False
        '
        'CLbl
        '
        Me.CLbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CLbl.AutoSize = True
        Me.CLbl.BackColor = System.Drawing.Color.Black
        Me.CLbl.ForeColor = System.Drawing.Color.White
        Me.CLbl.Location = New System.Drawing.Point(121, 84)
        Me.CLbl.Name = "CLbl"
        Me.CLbl.Size = New System.Drawing.Size(24, 13)
        Me.CLbl.TabIndex = 9
        Me.CLbl.Text = "Clbl"
        Me.CLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CLbl.Visible = False
        '
        'PicBox
        '
        Me.PicBox.BackColor = System.Drawing.Color.White
        Me.PicBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox.InitialImage = My.Resources.Resources.MyLogoB
        Me.PicBox.Location = New System.Drawing.Point(0, 0)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(852, 490)
        Me.PicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox.TabIndex = 0
        Me.PicBox.TabStop = False
        '
        'ActivateBtnM
        '
        Me.ActivateBtnM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivateBtnM.ForeColor = System.Drawing.Color.Black
        Me.ActivateBtnM.Location = New System.Drawing.Point(13, 101)
        Me.ActivateBtnM.Name = "ActivateBtnM"
        Me.ActivateBtnM.Size = New System.Drawing.Size(158, 25)
        Me.ActivateBtnM.TabIndex = 19
        Me.ActivateBtnM.Text = "Activate Program"
        Me.ActivateBtnM.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(105, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 40)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Slide Show Interval"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SSI
        '
        Me.SSI.Location = New System.Drawing.Point(105, 62)
        Me.SSI.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.SSI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SSI.Name = "SSI"
        Me.SSI.Size = New System.Drawing.Size(66, 20)
        Me.SSI.TabIndex = 16
        Me.SSI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SSI.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DelCBtn
        '
        Me.DelCBtn.ForeColor = System.Drawing.Color.Black
        Me.DelCBtn.Location = New System.Drawing.Point(15, 59)
        Me.DelCBtn.Name = "DelCBtn"
        Me.DelCBtn.Size = New System.Drawing.Size(62, 36)
        Me.DelCBtn.TabIndex = 20
        Me.DelCBtn.Text = "Delete Comment"
        Me.DelCBtn.UseVisualStyleBackColor = True
        '
        'EditCBtn
        '
        Me.EditCBtn.ForeColor = System.Drawing.Color.Black
        Me.EditCBtn.Location = New System.Drawing.Point(15, 19)
        Me.EditCBtn.Name = "EditCBtn"
        Me.EditCBtn.Size = New System.Drawing.Size(62, 34)
        Me.EditCBtn.TabIndex = 21
        Me.EditCBtn.Text = "Edit Comment"
        Me.EditCBtn.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Black
        Me.GroupBox2.Controls.Add(Me.ActivateBtnM)
        Me.GroupBox2.Controls.Add(Me.DelCBtn)
        Me.GroupBox2.Controls.Add(Me.EditCBtn)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.SSI)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(202, 253)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(186, 138)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        Me.GroupBox2.Visible = False
        '
        'Display
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(852, 490)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CLbl)
        Me.Controls.Add(Me.YLbl)
        Me.Controls.Add(Me.Xlbl)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PicBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Display"
        Me.Text = "USB Picture Tags"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents NextLbl As System.Windows.Forms.Label
    Friend WithEvents BackLbl As System.Windows.Forms.Label
    Friend WithEvents PlayLbl As System.Windows.Forms.Label
    Friend WithEvents StopLbl As System.Windows.Forms.Label
    Friend WithEvents SetLbl As System.Windows.Forms.Label
    Friend WithEvents SShow As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PickFiles As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Xlbl As System.Windows.Forms.Label
    Friend WithEvents YLbl As System.Windows.Forms.Label
    Friend WithEvents CLbl As System.Windows.Forms.Label
    Friend WithEvents ActivateBtnM As System.Windows.Forms.Button
    Friend WithEvents CommLbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AddLbl As System.Windows.Forms.Label
    Friend WithEvents SSI As System.Windows.Forms.NumericUpDown
    Friend WithEvents DelCBtn As System.Windows.Forms.Button
    Friend WithEvents EditCBtn As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
