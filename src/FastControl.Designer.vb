<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FastControl
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ButtonHelp = New System.Windows.Forms.Button
        Me.LabelYourGenerals = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.CloseTheWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseTheWindowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveCouplersMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveCouplerLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveRightCouplers = New System.Windows.Forms.ToolStripMenuItem
        Me.DrawstopsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDrawstopDown = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDrawstopUp = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDrawstopLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDrawstopRight = New System.Windows.Forms.ToolStripMenuItem
        Me.LabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDownLabelsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Location = New System.Drawing.Point(809, 3)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 20)
        Me.ButtonHelp.TabIndex = 7
        Me.ButtonHelp.Text = "Help"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'LabelYourGenerals
        '
        Me.LabelYourGenerals.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelYourGenerals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelYourGenerals.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYourGenerals.Location = New System.Drawing.Point(57, 40)
        Me.LabelYourGenerals.Name = "LabelYourGenerals"
        Me.LabelYourGenerals.Size = New System.Drawing.Size(175, 21)
        Me.LabelYourGenerals.TabIndex = 8
        Me.LabelYourGenerals.Text = "Here your Generals"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseTheWindowToolStripMenuItem, Me.MoveCouplersMenuItem, Me.DrawstopsToolStripMenuItem, Me.LabelsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CloseTheWindowToolStripMenuItem
        '
        Me.CloseTheWindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseTheWindowToolStripMenuItem1})
        Me.CloseTheWindowToolStripMenuItem.Name = "CloseTheWindowToolStripMenuItem"
        Me.CloseTheWindowToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.CloseTheWindowToolStripMenuItem.Text = "Files"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(165, 6)
        '
        'CloseTheWindowToolStripMenuItem1
        '
        Me.CloseTheWindowToolStripMenuItem1.Name = "CloseTheWindowToolStripMenuItem1"
        Me.CloseTheWindowToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.CloseTheWindowToolStripMenuItem1.Text = "Close the window"
        '
        'MoveCouplersMenuItem
        '
        Me.MoveCouplersMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveDownToolStripMenuItem, Me.MoveUpToolStripMenuItem, Me.MoveCouplerLeft, Me.MoveRightCouplers})
        Me.MoveCouplersMenuItem.Name = "MoveCouplersMenuItem"
        Me.MoveCouplersMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.MoveCouplersMenuItem.Text = "Couplers"
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Image = My.Resources.Arrow_Down
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        Me.MoveDownToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.MoveDownToolStripMenuItem.Text = "move down"
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Image = My.Resources.Arrow_Up
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        Me.MoveUpToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.MoveUpToolStripMenuItem.Text = "Move up"
        '
        'MoveCouplerLeft
        '
        Me.MoveCouplerLeft.Image = My.Resources.Arrow_Left
        Me.MoveCouplerLeft.Name = "MoveCouplerLeft"
        Me.MoveCouplerLeft.Size = New System.Drawing.Size(137, 22)
        Me.MoveCouplerLeft.Text = "Move left"
        '
        'MoveRightCouplers
        '
        Me.MoveRightCouplers.Image = My.Resources.Arrow_Right
        Me.MoveRightCouplers.Name = "MoveRightCouplers"
        Me.MoveRightCouplers.Size = New System.Drawing.Size(137, 22)
        Me.MoveRightCouplers.Text = "Move right"
        '
        'DrawstopsToolStripMenuItem
        '
        Me.DrawstopsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveDrawstopDown, Me.MoveDrawstopUp, Me.MoveDrawstopLeft, Me.MoveDrawstopRight})
        Me.DrawstopsToolStripMenuItem.Name = "DrawstopsToolStripMenuItem"
        Me.DrawstopsToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.DrawstopsToolStripMenuItem.Text = "Drawstops"
        '
        'MoveDrawstopDown
        '
        Me.MoveDrawstopDown.Image = My.Resources.Arrow_Down
        Me.MoveDrawstopDown.Name = "MoveDrawstopDown"
        Me.MoveDrawstopDown.Size = New System.Drawing.Size(137, 22)
        Me.MoveDrawstopDown.Text = "Move down"
        '
        'MoveDrawstopUp
        '
        Me.MoveDrawstopUp.Image = My.Resources.Arrow_Up
        Me.MoveDrawstopUp.Name = "MoveDrawstopUp"
        Me.MoveDrawstopUp.Size = New System.Drawing.Size(137, 22)
        Me.MoveDrawstopUp.Text = "Move up"
        '
        'MoveDrawstopLeft
        '
        Me.MoveDrawstopLeft.Image = My.Resources.Arrow_Left
        Me.MoveDrawstopLeft.Name = "MoveDrawstopLeft"
        Me.MoveDrawstopLeft.Size = New System.Drawing.Size(137, 22)
        Me.MoveDrawstopLeft.Text = "Move left"
        '
        'MoveDrawstopRight
        '
        Me.MoveDrawstopRight.Image = My.Resources.Arrow_Right
        Me.MoveDrawstopRight.Name = "MoveDrawstopRight"
        Me.MoveDrawstopRight.Size = New System.Drawing.Size(137, 22)
        Me.MoveDrawstopRight.Text = "Move right"
        '
        'LabelsToolStripMenuItem
        '
        Me.LabelsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveDownLabelsMenuItem})
        Me.LabelsToolStripMenuItem.Name = "LabelsToolStripMenuItem"
        Me.LabelsToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.LabelsToolStripMenuItem.Text = "Labels"
        '
        'MoveDownLabelsMenuItem
        '
        Me.MoveDownLabelsMenuItem.Image = My.Resources.Arrow_Down
        Me.MoveDownLabelsMenuItem.Name = "MoveDownLabelsMenuItem"
        Me.MoveDownLabelsMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MoveDownLabelsMenuItem.Text = "Move Down"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 4000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 40
        '
        'FastControl
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 712)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelYourGenerals)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FastControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QUICK PREVIEW"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents LabelYourGenerals As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CloseTheWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseTheWindowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveCouplersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DrawstopsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDrawstopDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDrawstopUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDrawstopLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDrawstopRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MoveRightCouplers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveCouplerLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownLabelsMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
