<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormDivision
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDivision))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonChoir = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSwell = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPositive = New System.Windows.Forms.RadioButton()
        Me.RadioButtonGreat = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPedal = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SetDefaltValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_CloseThisWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelDamping = New System.Windows.Forms.Label()
        Me.LabelDrop = New System.Windows.Forms.Label()
        Me.TextBoxCubed = New System.Windows.Forms.TextBox()
        Me.TextBoxSquared = New System.Windows.Forms.TextBox()
        Me.TextBoxCoeff = New System.Windows.Forms.TextBox()
        Me.TextBoxDrop = New System.Windows.Forms.TextBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonRandomise = New System.Windows.Forms.Button()
        Me.LabelFlowRate = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.WindCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxFlowRate = New System.Windows.Forms.TextBox()
        Me.CheckBoxKeyAction = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBoxBlowerNoise = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStopAction = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadioButtonChoir)
        Me.Panel1.Controls.Add(Me.RadioButtonSwell)
        Me.Panel1.Controls.Add(Me.RadioButtonPositive)
        Me.Panel1.Controls.Add(Me.RadioButtonGreat)
        Me.Panel1.Controls.Add(Me.RadioButtonPedal)
        Me.Panel1.Location = New System.Drawing.Point(12, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(399, 54)
        Me.Panel1.TabIndex = 0
        '
        'RadioButtonChoir
        '
        Me.RadioButtonChoir.AutoSize = True
        Me.RadioButtonChoir.BackColor = System.Drawing.Color.MediumOrchid
        Me.RadioButtonChoir.ForeColor = System.Drawing.Color.White
        Me.RadioButtonChoir.Location = New System.Drawing.Point(297, 18)
        Me.RadioButtonChoir.Name = "RadioButtonChoir"
        Me.RadioButtonChoir.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonChoir.TabIndex = 4
        Me.RadioButtonChoir.Text = "Choir"
        Me.RadioButtonChoir.UseVisualStyleBackColor = False
        '
        'RadioButtonSwell
        '
        Me.RadioButtonSwell.AutoSize = True
        Me.RadioButtonSwell.BackColor = System.Drawing.Color.LimeGreen
        Me.RadioButtonSwell.ForeColor = System.Drawing.Color.White
        Me.RadioButtonSwell.Location = New System.Drawing.Point(225, 18)
        Me.RadioButtonSwell.Name = "RadioButtonSwell"
        Me.RadioButtonSwell.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonSwell.TabIndex = 3
        Me.RadioButtonSwell.Text = "Swell"
        Me.RadioButtonSwell.UseVisualStyleBackColor = False
        '
        'RadioButtonPositive
        '
        Me.RadioButtonPositive.AutoSize = True
        Me.RadioButtonPositive.BackColor = System.Drawing.Color.Teal
        Me.RadioButtonPositive.ForeColor = System.Drawing.Color.White
        Me.RadioButtonPositive.Location = New System.Drawing.Point(147, 18)
        Me.RadioButtonPositive.Name = "RadioButtonPositive"
        Me.RadioButtonPositive.Size = New System.Drawing.Size(62, 17)
        Me.RadioButtonPositive.TabIndex = 2
        Me.RadioButtonPositive.Text = "Positive"
        Me.RadioButtonPositive.UseVisualStyleBackColor = False
        '
        'RadioButtonGreat
        '
        Me.RadioButtonGreat.AutoSize = True
        Me.RadioButtonGreat.BackColor = System.Drawing.Color.Black
        Me.RadioButtonGreat.Checked = True
        Me.RadioButtonGreat.ForeColor = System.Drawing.Color.White
        Me.RadioButtonGreat.Location = New System.Drawing.Point(80, 18)
        Me.RadioButtonGreat.Name = "RadioButtonGreat"
        Me.RadioButtonGreat.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonGreat.TabIndex = 1
        Me.RadioButtonGreat.TabStop = True
        Me.RadioButtonGreat.Text = "Great"
        Me.RadioButtonGreat.UseVisualStyleBackColor = False
        '
        'RadioButtonPedal
        '
        Me.RadioButtonPedal.AutoSize = True
        Me.RadioButtonPedal.BackColor = System.Drawing.Color.DarkRed
        Me.RadioButtonPedal.ForeColor = System.Drawing.Color.White
        Me.RadioButtonPedal.Location = New System.Drawing.Point(12, 18)
        Me.RadioButtonPedal.Name = "RadioButtonPedal"
        Me.RadioButtonPedal.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonPedal.TabIndex = 0
        Me.RadioButtonPedal.Text = "Pedal"
        Me.RadioButtonPedal.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(427, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_SetDefaltValues, Me.ToolStripMenuItem1, Me.Menu_CloseThisWindow})
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.FilesToolStripMenuItem.Text = "Files"
        '
        'Menu_SetDefaltValues
        '
        Me.Menu_SetDefaltValues.Name = "Menu_SetDefaltValues"
        Me.Menu_SetDefaltValues.Size = New System.Drawing.Size(170, 22)
        Me.Menu_SetDefaltValues.Text = "Set Defalt Values"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'Menu_CloseThisWindow
        '
        Me.Menu_CloseThisWindow.Name = "Menu_CloseThisWindow"
        Me.Menu_CloseThisWindow.Size = New System.Drawing.Size(170, 22)
        Me.Menu_CloseThisWindow.Text = "Close this window"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(26, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Total Reservoir And Windchest Volume Metres Cubed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip2.SetToolTip(Me.Label1, "In general, a larger reservoir can absorb pressure changes  when wind demand chan" &
        "ges. About 1 m3 is a good starting point for a medium-sized division.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(26, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Area Of Reservoir Table Metres Squared"
        Me.ToolTip2.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'LabelDamping
        '
        Me.LabelDamping.AutoSize = True
        Me.LabelDamping.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LabelDamping.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDamping.Location = New System.Drawing.Point(25, 132)
        Me.LabelDamping.Name = "LabelDamping"
        Me.LabelDamping.Size = New System.Drawing.Size(206, 15)
        Me.LabelDamping.TabIndex = 4
        Me.LabelDamping.Text = "Reservoir Bellows Positive Damping Coeff" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip2.SetToolTip(Me.LabelDamping, resources.GetString("LabelDamping.ToolTip"))
        '
        'LabelDrop
        '
        Me.LabelDrop.AutoSize = True
        Me.LabelDrop.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LabelDrop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDrop.Location = New System.Drawing.Point(25, 156)
        Me.LabelDrop.Name = "LabelDrop"
        Me.LabelDrop.Size = New System.Drawing.Size(212, 15)
        Me.LabelDrop.TabIndex = 5
        Me.LabelDrop.Text = "Windchest Pressure Drop Pct At Max Load" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip2.SetToolTip(Me.LabelDrop, resources.GetString("LabelDrop.ToolTip"))
        '
        'TextBoxCubed
        '
        Me.TextBoxCubed.Location = New System.Drawing.Point(311, 78)
        Me.TextBoxCubed.Name = "TextBoxCubed"
        Me.TextBoxCubed.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxCubed.TabIndex = 6
        '
        'TextBoxSquared
        '
        Me.TextBoxSquared.Location = New System.Drawing.Point(311, 103)
        Me.TextBoxSquared.Name = "TextBoxSquared"
        Me.TextBoxSquared.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxSquared.TabIndex = 7
        '
        'TextBoxCoeff
        '
        Me.TextBoxCoeff.Location = New System.Drawing.Point(311, 127)
        Me.TextBoxCoeff.Name = "TextBoxCoeff"
        Me.TextBoxCoeff.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxCoeff.TabIndex = 8
        '
        'TextBoxDrop
        '
        Me.TextBoxDrop.Location = New System.Drawing.Point(311, 151)
        Me.TextBoxDrop.Name = "TextBoxDrop"
        Me.TextBoxDrop.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxDrop.TabIndex = 9
        '
        'ToolTip2
        '
        Me.ToolTip2.AutoPopDelay = 8000
        Me.ToolTip2.InitialDelay = 500
        Me.ToolTip2.ReshowDelay = 100
        Me.ToolTip2.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'ButtonRandomise
        '
        Me.ButtonRandomise.Location = New System.Drawing.Point(280, 44)
        Me.ButtonRandomise.Name = "ButtonRandomise"
        Me.ButtonRandomise.Size = New System.Drawing.Size(97, 20)
        Me.ButtonRandomise.TabIndex = 11
        Me.ButtonRandomise.Text = "Randomise All"
        Me.ToolTip2.SetToolTip(Me.ButtonRandomise, "This button creates random values for the wind parameters of eah division and for " &
        "the Max Flow Rate.")
        Me.ButtonRandomise.UseVisualStyleBackColor = True
        '
        'LabelFlowRate
        '
        Me.LabelFlowRate.AutoSize = True
        Me.LabelFlowRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LabelFlowRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelFlowRate.Location = New System.Drawing.Point(115, 21)
        Me.LabelFlowRate.Name = "LabelFlowRate"
        Me.LabelFlowRate.Size = New System.Drawing.Size(114, 15)
        Me.LabelFlowRate.TabIndex = 11
        Me.LabelFlowRate.Text = "Ranks Max Flow Rate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip2.SetToolTip(Me.LabelFlowRate, resources.GetString("LabelFlowRate.ToolTip"))
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.WindCheckBox)
        Me.Panel2.Controls.Add(Me.ButtonRandomise)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TextBoxDrop)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TextBoxCoeff)
        Me.Panel2.Controls.Add(Me.LabelDamping)
        Me.Panel2.Controls.Add(Me.TextBoxSquared)
        Me.Panel2.Controls.Add(Me.LabelDrop)
        Me.Panel2.Controls.Add(Me.TextBoxCubed)
        Me.Panel2.Location = New System.Drawing.Point(12, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(399, 185)
        Me.Panel2.TabIndex = 10
        '
        'WindCheckBox
        '
        Me.WindCheckBox.AutoSize = True
        Me.WindCheckBox.Location = New System.Drawing.Point(27, 47)
        Me.WindCheckBox.Name = "WindCheckBox"
        Me.WindCheckBox.Size = New System.Drawing.Size(125, 17)
        Me.WindCheckBox.TabIndex = 12
        Me.WindCheckBox.Text = "Wind Model Enabled"
        Me.WindCheckBox.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(131, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "WIND MODEL"
        '
        'TextBoxFlowRate
        '
        Me.TextBoxFlowRate.Location = New System.Drawing.Point(237, 18)
        Me.TextBoxFlowRate.Name = "TextBoxFlowRate"
        Me.TextBoxFlowRate.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxFlowRate.TabIndex = 12
        '
        'CheckBoxKeyAction
        '
        Me.CheckBoxKeyAction.AutoSize = True
        Me.CheckBoxKeyAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CheckBoxKeyAction.Location = New System.Drawing.Point(12, 41)
        Me.CheckBoxKeyAction.Name = "CheckBoxKeyAction"
        Me.CheckBoxKeyAction.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxKeyAction.TabIndex = 11
        Me.CheckBoxKeyAction.Text = "Key Action Noise"
        Me.CheckBoxKeyAction.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CheckBoxBlowerNoise)
        Me.Panel3.Controls.Add(Me.CheckBoxStopAction)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.CheckBoxKeyAction)
        Me.Panel3.Location = New System.Drawing.Point(13, 351)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(398, 70)
        Me.Panel3.TabIndex = 12
        '
        'CheckBoxBlowerNoise
        '
        Me.CheckBoxBlowerNoise.AutoSize = True
        Me.CheckBoxBlowerNoise.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CheckBoxBlowerNoise.Location = New System.Drawing.Point(267, 41)
        Me.CheckBoxBlowerNoise.Name = "CheckBoxBlowerNoise"
        Me.CheckBoxBlowerNoise.Size = New System.Drawing.Size(88, 17)
        Me.CheckBoxBlowerNoise.TabIndex = 14
        Me.CheckBoxBlowerNoise.Text = "Blower Noise"
        Me.CheckBoxBlowerNoise.UseVisualStyleBackColor = False
        '
        'CheckBoxStopAction
        '
        Me.CheckBoxStopAction.AutoSize = True
        Me.CheckBoxStopAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CheckBoxStopAction.Location = New System.Drawing.Point(134, 41)
        Me.CheckBoxStopAction.Name = "CheckBoxStopAction"
        Me.CheckBoxStopAction.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxStopAction.TabIndex = 13
        Me.CheckBoxStopAction.Text = "Stop Action Noise"
        Me.CheckBoxStopAction.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(131, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "NOISES"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.TextBoxFlowRate)
        Me.Panel4.Controls.Add(Me.LabelFlowRate)
        Me.Panel4.Location = New System.Drawing.Point(13, 294)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(398, 51)
        Me.Panel4.TabIndex = 13
        '
        'FormDivision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(427, 444)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormDivision"
        Me.Text = "Division Advanced options"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents RadioButtonPedal As RadioButton
    Friend WithEvents RadioButtonPositive As RadioButton
    Friend WithEvents RadioButtonGreat As RadioButton
    Friend WithEvents RadioButtonChoir As RadioButton
    Friend WithEvents RadioButtonSwell As RadioButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FilesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Menu_CloseThisWindow As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents LabelDamping As Label
    Friend WithEvents LabelDrop As Label
    Friend WithEvents TextBoxCubed As TextBox
    Friend WithEvents TextBoxSquared As TextBox
    Friend WithEvents TextBoxCoeff As TextBox
    Friend WithEvents TextBoxDrop As TextBox
    Friend WithEvents Menu_SetDefaltValues As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents ToolTip2 As ToolTip
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents CheckBoxKeyAction As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckBoxStopAction As CheckBox
    Friend WithEvents CheckBoxBlowerNoise As CheckBox
    Friend WithEvents LabelFlowRate As Label
    Friend WithEvents TextBoxFlowRate As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ButtonRandomise As Button
    Friend WithEvents WindCheckBox As CheckBox
End Class
