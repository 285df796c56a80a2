<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHarmonic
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCloseHarmonic = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseThisWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutHarmonicShapingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UpDownHarmActRank = New System.Windows.Forms.NumericUpDown()
        Me.LabelHarmoActRank = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UpDownHarmo96Trem = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.UpDownHarmo36Trem = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.UpDownHarmo96Wind = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UpDownHarmo36Wind = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UpDownHarmo96dB = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UpDownHarmo36dB = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonHarmoValidate = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UpDownHarmActRank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.UpDownHarmo96Trem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHarmo36Trem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHarmo96Wind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHarmo36Wind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHarmo96dB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHarmo36dB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.MenuCloseHarmonic})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(339, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'MenuCloseHarmonic
        '
        Me.MenuCloseHarmonic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseThisWindowToolStripMenuItem, Me.AboutHarmonicShapingToolStripMenuItem})
        Me.MenuCloseHarmonic.Name = "MenuCloseHarmonic"
        Me.MenuCloseHarmonic.Size = New System.Drawing.Size(42, 20)
        Me.MenuCloseHarmonic.Text = "Files"
        '
        'CloseThisWindowToolStripMenuItem
        '
        Me.CloseThisWindowToolStripMenuItem.Name = "CloseThisWindowToolStripMenuItem"
        Me.CloseThisWindowToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.CloseThisWindowToolStripMenuItem.Text = "Close this Window"
        '
        'AboutHarmonicShapingToolStripMenuItem
        '
        Me.AboutHarmonicShapingToolStripMenuItem.Name = "AboutHarmonicShapingToolStripMenuItem"
        Me.AboutHarmonicShapingToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AboutHarmonicShapingToolStripMenuItem.Text = "About Harmonic Shaping"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Panel1.Controls.Add(Me.UpDownHarmActRank)
        Me.Panel1.Controls.Add(Me.LabelHarmoActRank)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(315, 56)
        Me.Panel1.TabIndex = 1
        '
        'UpDownHarmActRank
        '
        Me.UpDownHarmActRank.Location = New System.Drawing.Point(247, 16)
        Me.UpDownHarmActRank.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.UpDownHarmActRank.Name = "UpDownHarmActRank"
        Me.UpDownHarmActRank.Size = New System.Drawing.Size(46, 20)
        Me.UpDownHarmActRank.TabIndex = 2
        '
        'LabelHarmoActRank
        '
        Me.LabelHarmoActRank.AutoSize = True
        Me.LabelHarmoActRank.BackColor = System.Drawing.Color.White
        Me.LabelHarmoActRank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelHarmoActRank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHarmoActRank.Location = New System.Drawing.Point(80, 18)
        Me.LabelHarmoActRank.Name = "LabelHarmoActRank"
        Me.LabelHarmoActRank.Size = New System.Drawing.Size(79, 18)
        Me.LabelHarmoActRank.TabIndex = 1
        Me.LabelHarmoActRank.Text = "ActiveRank"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Active Rank"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Panel2.Controls.Add(Me.UpDownHarmo96Trem)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.UpDownHarmo36Trem)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.UpDownHarmo96Wind)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.UpDownHarmo36Wind)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.UpDownHarmo96dB)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.UpDownHarmo36dB)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(12, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(314, 195)
        Me.Panel2.TabIndex = 2
        '
        'UpDownHarmo96Trem
        '
        Me.UpDownHarmo96Trem.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownHarmo96Trem.Location = New System.Drawing.Point(224, 164)
        Me.UpDownHarmo96Trem.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownHarmo96Trem.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.UpDownHarmo96Trem.Name = "UpDownHarmo96Trem"
        Me.UpDownHarmo96Trem.Size = New System.Drawing.Size(69, 20)
        Me.UpDownHarmo96Trem.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Harmonic Shaping Trem Mod (Hi Notes)"
        '
        'UpDownHarmo36Trem
        '
        Me.UpDownHarmo36Trem.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownHarmo36Trem.Location = New System.Drawing.Point(225, 136)
        Me.UpDownHarmo36Trem.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownHarmo36Trem.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.UpDownHarmo36Trem.Name = "UpDownHarmo36Trem"
        Me.UpDownHarmo36Trem.Size = New System.Drawing.Size(69, 20)
        Me.UpDownHarmo36Trem.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Harmonic Shaping Trem Mod (Bass Notes)"
        '
        'UpDownHarmo96Wind
        '
        Me.UpDownHarmo96Wind.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownHarmo96Wind.Location = New System.Drawing.Point(225, 105)
        Me.UpDownHarmo96Wind.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownHarmo96Wind.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.UpDownHarmo96Wind.Name = "UpDownHarmo96Wind"
        Me.UpDownHarmo96Wind.Size = New System.Drawing.Size(69, 20)
        Me.UpDownHarmo96Wind.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Harmonic Shaping Wind Mod (Hi Notes)"
        '
        'UpDownHarmo36Wind
        '
        Me.UpDownHarmo36Wind.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownHarmo36Wind.Location = New System.Drawing.Point(227, 78)
        Me.UpDownHarmo36Wind.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.UpDownHarmo36Wind.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.UpDownHarmo36Wind.Name = "UpDownHarmo36Wind"
        Me.UpDownHarmo36Wind.Size = New System.Drawing.Size(69, 20)
        Me.UpDownHarmo36Wind.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(209, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Harmonic Shaping Wind Mod (Bass Notes)"
        '
        'UpDownHarmo96dB
        '
        Me.UpDownHarmo96dB.Location = New System.Drawing.Point(227, 47)
        Me.UpDownHarmo96dB.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.UpDownHarmo96dB.Minimum = New Decimal(New Integer() {36, 0, 0, -2147483648})
        Me.UpDownHarmo96dB.Name = "UpDownHarmo96dB"
        Me.UpDownHarmo96dB.Size = New System.Drawing.Size(69, 20)
        Me.UpDownHarmo96dB.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Harmonic Shaping Filter (Hi Notes)"
        '
        'UpDownHarmo36dB
        '
        Me.UpDownHarmo36dB.Location = New System.Drawing.Point(226, 21)
        Me.UpDownHarmo36dB.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.UpDownHarmo36dB.Minimum = New Decimal(New Integer() {36, 0, 0, -2147483648})
        Me.UpDownHarmo36dB.Name = "UpDownHarmo36dB"
        Me.UpDownHarmo36dB.Size = New System.Drawing.Size(69, 20)
        Me.UpDownHarmo36dB.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Harmonic Shaping Filter  (Bass Notes)"
        '
        'ButtonHarmoValidate
        '
        Me.ButtonHarmoValidate.BackColor = System.Drawing.Color.White
        Me.ButtonHarmoValidate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHarmoValidate.Location = New System.Drawing.Point(236, 334)
        Me.ButtonHarmoValidate.Name = "ButtonHarmoValidate"
        Me.ButtonHarmoValidate.Size = New System.Drawing.Size(90, 25)
        Me.ButtonHarmoValidate.TabIndex = 3
        Me.ButtonHarmoValidate.Text = "Validate"
        Me.ButtonHarmoValidate.UseVisualStyleBackColor = False
        '
        'FormHarmonic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(339, 371)
        Me.Controls.Add(Me.ButtonHarmoValidate)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormHarmonic"
        Me.Text = "Harmonic Shaping"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.UpDownHarmActRank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.UpDownHarmo96Trem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHarmo36Trem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHarmo96Wind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHarmo36Wind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHarmo96dB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHarmo36dB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCloseHarmonic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseThisWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelHarmoActRank As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UpDownHarmActRank As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UpDownHarmo36dB As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownHarmo96dB As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UpDownHarmo36Wind As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownHarmo96Wind As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UpDownHarmo36Trem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents UpDownHarmo96Trem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonHarmoValidate As System.Windows.Forms.Button
    Friend WithEvents AboutHarmonicShapingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
