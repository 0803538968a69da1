<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Magnet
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Magnet))
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.pbZoomArea = New System.Windows.Forms.PictureBox
        Me.pbExpandArea = New System.Windows.Forms.PictureBox
        Me.tmrUnFade = New System.Windows.Forms.Timer(Me.components)
        Me.cbZoomArea = New System.Windows.Forms.MaskedTextBox
        Me.cbZoomWidth = New System.Windows.Forms.MaskedTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNarrower = New System.Windows.Forms.Button
        Me.btnWider = New System.Windows.Forms.Button
        Me.btnTaller = New System.Windows.Forms.Button
        Me.btnShorter = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblMagnifyby = New System.Windows.Forms.Label
        Me.tbMagnifyby = New System.Windows.Forms.TrackBar
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblOpacity = New System.Windows.Forms.Label
        Me.tbOpacity = New System.Windows.Forms.TrackBar
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbRefreshMS = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbFadeMovementThreshold = New System.Windows.Forms.MaskedTextBox
        Me.cbAutofade = New System.Windows.Forms.CheckBox
        Me.cbUpdateifNoMotion = New System.Windows.Forms.CheckBox
        Me.cbPutAwayBehavior = New System.Windows.Forms.CheckBox
        Me.btnDefaults = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        CType(Me.pbZoomArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbExpandArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.tbMagnifyby, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.tbOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Enabled = True
        Me.tmrUpdate.Interval = 10
        Me.tmrUpdate.Tag = "0"
        '
        'pbZoomArea
        '
        Me.pbZoomArea.BackColor = System.Drawing.Color.Yellow
        Me.pbZoomArea.Location = New System.Drawing.Point(595, 12)
        Me.pbZoomArea.Name = "pbZoomArea"
        Me.pbZoomArea.Size = New System.Drawing.Size(32, 32)
        Me.pbZoomArea.TabIndex = 4
        Me.pbZoomArea.TabStop = False
        Me.pbZoomArea.Visible = False
        '
        'pbExpandArea
        '
        Me.pbExpandArea.BackColor = System.Drawing.Color.Teal
        Me.pbExpandArea.Location = New System.Drawing.Point(595, 12)
        Me.pbExpandArea.Name = "pbExpandArea"
        Me.pbExpandArea.Size = New System.Drawing.Size(128, 128)
        Me.pbExpandArea.TabIndex = 5
        Me.pbExpandArea.TabStop = False
        Me.pbExpandArea.Visible = False
        '
        'tmrUnFade
        '
        Me.tmrUnFade.Interval = 5
        '
        'cbZoomArea
        '
        Me.cbZoomArea.Location = New System.Drawing.Point(276, -4)
        Me.cbZoomArea.Mask = "0000"
        Me.cbZoomArea.Name = "cbZoomArea"
        Me.cbZoomArea.Size = New System.Drawing.Size(71, 20)
        Me.cbZoomArea.TabIndex = 21
        Me.cbZoomArea.Text = "128"
        Me.cbZoomArea.Visible = False
        '
        'cbZoomWidth
        '
        Me.cbZoomWidth.Location = New System.Drawing.Point(214, -4)
        Me.cbZoomWidth.Mask = "0000"
        Me.cbZoomWidth.Name = "cbZoomWidth"
        Me.cbZoomWidth.Size = New System.Drawing.Size(56, 20)
        Me.cbZoomWidth.TabIndex = 22
        Me.cbZoomWidth.Text = "256"
        Me.cbZoomWidth.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNarrower)
        Me.GroupBox1.Controls.Add(Me.btnWider)
        Me.GroupBox1.Controls.Add(Me.btnTaller)
        Me.GroupBox1.Controls.Add(Me.btnShorter)
        Me.GroupBox1.Location = New System.Drawing.Point(234, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(86, 152)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Size:"
        '
        'btnNarrower
        '
        Me.btnNarrower.Location = New System.Drawing.Point(6, 116)
        Me.btnNarrower.Name = "btnNarrower"
        Me.btnNarrower.Size = New System.Drawing.Size(71, 27)
        Me.btnNarrower.TabIndex = 32
        Me.btnNarrower.Text = "Narrower"
        Me.btnNarrower.UseVisualStyleBackColor = True
        '
        'btnWider
        '
        Me.btnWider.Location = New System.Drawing.Point(6, 85)
        Me.btnWider.Name = "btnWider"
        Me.btnWider.Size = New System.Drawing.Size(71, 27)
        Me.btnWider.TabIndex = 31
        Me.btnWider.Text = "Wider"
        Me.btnWider.UseVisualStyleBackColor = True
        '
        'btnTaller
        '
        Me.btnTaller.Location = New System.Drawing.Point(6, 19)
        Me.btnTaller.Name = "btnTaller"
        Me.btnTaller.Size = New System.Drawing.Size(71, 27)
        Me.btnTaller.TabIndex = 30
        Me.btnTaller.Text = "Taller"
        Me.btnTaller.UseVisualStyleBackColor = True
        '
        'btnShorter
        '
        Me.btnShorter.Location = New System.Drawing.Point(6, 52)
        Me.btnShorter.Name = "btnShorter"
        Me.btnShorter.Size = New System.Drawing.Size(71, 27)
        Me.btnShorter.TabIndex = 29
        Me.btnShorter.Text = "Shorter"
        Me.btnShorter.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblMagnifyby)
        Me.GroupBox2.Controls.Add(Me.tbMagnifyby)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 212)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zoom:"
        '
        'lblMagnifyby
        '
        Me.lblMagnifyby.AutoSize = True
        Me.lblMagnifyby.BackColor = System.Drawing.SystemColors.Control
        Me.lblMagnifyby.Location = New System.Drawing.Point(53, 32)
        Me.lblMagnifyby.Name = "lblMagnifyby"
        Me.lblMagnifyby.Size = New System.Drawing.Size(39, 13)
        Me.lblMagnifyby.TabIndex = 34
        Me.lblMagnifyby.Text = "Label1"
        Me.lblMagnifyby.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbMagnifyby
        '
        Me.tbMagnifyby.LargeChange = 10
        Me.tbMagnifyby.Location = New System.Drawing.Point(6, 19)
        Me.tbMagnifyby.Maximum = 100
        Me.tbMagnifyby.Minimum = 10
        Me.tbMagnifyby.Name = "tbMagnifyby"
        Me.tbMagnifyby.Size = New System.Drawing.Size(200, 45)
        Me.tbMagnifyby.TabIndex = 33
        Me.tbMagnifyby.TickFrequency = 10
        Me.tbMagnifyby.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.tbMagnifyby.Value = 20
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblOpacity)
        Me.GroupBox3.Controls.Add(Me.tbOpacity)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 133)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 73)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Maximum Opacity:"
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.BackColor = System.Drawing.SystemColors.Control
        Me.lblOpacity.Location = New System.Drawing.Point(-52, 30)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(39, 13)
        Me.lblOpacity.TabIndex = 15
        Me.lblOpacity.Text = "Label1"
        Me.lblOpacity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbOpacity
        '
        Me.tbOpacity.LargeChange = 100
        Me.tbOpacity.Location = New System.Drawing.Point(6, 19)
        Me.tbOpacity.Maximum = 100
        Me.tbOpacity.Minimum = 10
        Me.tbOpacity.Name = "tbOpacity"
        Me.tbOpacity.Size = New System.Drawing.Size(200, 45)
        Me.tbOpacity.SmallChange = 10
        Me.tbOpacity.TabIndex = 14
        Me.tbOpacity.TickFrequency = 10
        Me.tbOpacity.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.tbOpacity.Value = 100
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.tbRefreshMS)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.tbFadeMovementThreshold)
        Me.GroupBox4.Controls.Add(Me.cbAutofade)
        Me.GroupBox4.Controls.Add(Me.cbUpdateifNoMotion)
        Me.GroupBox4.Controls.Add(Me.cbPutAwayBehavior)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(308, 115)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Options:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(174, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "ms"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Refresh Speed:"
        '
        'tbRefreshMS
        '
        Me.tbRefreshMS.BackColor = System.Drawing.SystemColors.Control
        Me.tbRefreshMS.Location = New System.Drawing.Point(112, 85)
        Me.tbRefreshMS.Mask = "999"
        Me.tbRefreshMS.Name = "tbRefreshMS"
        Me.tbRefreshMS.Size = New System.Drawing.Size(56, 20)
        Me.tbRefreshMS.TabIndex = 35
        Me.tbRefreshMS.Text = "25"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(240, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "pixels"
        '
        'tbFadeMovementThreshold
        '
        Me.tbFadeMovementThreshold.BackColor = System.Drawing.SystemColors.Control
        Me.tbFadeMovementThreshold.HidePromptOnLeave = True
        Me.tbFadeMovementThreshold.Location = New System.Drawing.Point(202, 62)
        Me.tbFadeMovementThreshold.Mask = "000"
        Me.tbFadeMovementThreshold.Name = "tbFadeMovementThreshold"
        Me.tbFadeMovementThreshold.Size = New System.Drawing.Size(28, 20)
        Me.tbFadeMovementThreshold.TabIndex = 33
        Me.tbFadeMovementThreshold.Text = "15"
        '
        'cbAutofade
        '
        Me.cbAutofade.AutoSize = True
        Me.cbAutofade.Checked = True
        Me.cbAutofade.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutofade.Location = New System.Drawing.Point(6, 65)
        Me.cbAutofade.Name = "cbAutofade"
        Me.cbAutofade.Size = New System.Drawing.Size(200, 17)
        Me.cbAutofade.TabIndex = 32
        Me.cbAutofade.Text = "Fade when mouse moves more than "
        Me.cbAutofade.UseVisualStyleBackColor = True
        '
        'cbUpdateifNoMotion
        '
        Me.cbUpdateifNoMotion.AutoSize = True
        Me.cbUpdateifNoMotion.Location = New System.Drawing.Point(6, 19)
        Me.cbUpdateifNoMotion.Name = "cbUpdateifNoMotion"
        Me.cbUpdateifNoMotion.Size = New System.Drawing.Size(201, 17)
        Me.cbUpdateifNoMotion.TabIndex = 31
        Me.cbUpdateifNoMotion.Text = "Slow updates if mouse hasn't moved "
        Me.cbUpdateifNoMotion.UseVisualStyleBackColor = True
        '
        'cbPutAwayBehavior
        '
        Me.cbPutAwayBehavior.AutoSize = True
        Me.cbPutAwayBehavior.Checked = True
        Me.cbPutAwayBehavior.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbPutAwayBehavior.Location = New System.Drawing.Point(6, 42)
        Me.cbPutAwayBehavior.Name = "cbPutAwayBehavior"
        Me.cbPutAwayBehavior.Size = New System.Drawing.Size(291, 17)
        Me.cbPutAwayBehavior.TabIndex = 30
        Me.cbPutAwayBehavior.Text = "Take out or put away when mouse is in upper left corner"
        Me.cbPutAwayBehavior.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(12, 295)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(100, 36)
        Me.btnDefaults.TabIndex = 36
        Me.btnDefaults.Text = "Restore Default Settings"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(186, 307)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel1.TabIndex = 37
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Visit Homepage"
        '
        'Magnet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(327, 343)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnDefaults)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbZoomWidth)
        Me.Controls.Add(Me.cbZoomArea)
        Me.Controls.Add(Me.pbZoomArea)
        Me.Controls.Add(Me.pbExpandArea)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Magnet"
        Me.Text = "Zoom Lens"
        CType(Me.pbZoomArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbExpandArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.tbMagnifyby, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.tbOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents pbZoomArea As System.Windows.Forms.PictureBox
    Friend WithEvents pbExpandArea As System.Windows.Forms.PictureBox
    Private WithEvents tmrUnFade As System.Windows.Forms.Timer
    Friend WithEvents cbZoomArea As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbZoomWidth As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNarrower As System.Windows.Forms.Button
    Friend WithEvents btnWider As System.Windows.Forms.Button
    Friend WithEvents btnTaller As System.Windows.Forms.Button
    Friend WithEvents btnShorter As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMagnifyby As System.Windows.Forms.Label
    Friend WithEvents tbMagnifyby As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents tbOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbRefreshMS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbFadeMovementThreshold As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbAutofade As System.Windows.Forms.CheckBox
    Friend WithEvents cbUpdateifNoMotion As System.Windows.Forms.CheckBox
    Friend WithEvents cbPutAwayBehavior As System.Windows.Forms.CheckBox
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
