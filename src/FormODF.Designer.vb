<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormODF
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
        Me.RTB = New System.Windows.Forms.RichTextBox
        Me.Button_Save_ODF = New System.Windows.Forms.Button
        Me.ButtonUndo = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioFindLabel = New System.Windows.Forms.RadioButton
        Me.RadioFindGeneral = New System.Windows.Forms.RadioButton
        Me.RadioFindCtrl = New System.Windows.Forms.RadioButton
        Me.RadioFindKbd = New System.Windows.Forms.RadioButton
        Me.ButtonFind = New System.Windows.Forms.Button
        Me.RadioFindPage = New System.Windows.Forms.RadioButton
        Me.RadioFindTremulant = New System.Windows.Forms.RadioButton
        Me.RadioFindEnclosure = New System.Windows.Forms.RadioButton
        Me.RadioFindCoupler = New System.Windows.Forms.RadioButton
        Me.RadioFindStop = New System.Windows.Forms.RadioButton
        Me.RadioFindStopRank = New System.Windows.Forms.RadioButton
        Me.RadioFindRank = New System.Windows.Forms.RadioButton
        Me.RadioFindRequired = New System.Windows.Forms.RadioButton
        Me.RadioFindDivision = New System.Windows.Forms.RadioButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Menu_CODF_Box = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Close_CODF_window = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTB
        '
        Me.RTB.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RTB.DetectUrls = False
        Me.RTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB.HideSelection = False
        Me.RTB.Location = New System.Drawing.Point(12, 27)
        Me.RTB.Name = "RTB"
        Me.RTB.Size = New System.Drawing.Size(1092, 635)
        Me.RTB.TabIndex = 2
        Me.RTB.Text = ""
        '
        'Button_Save_ODF
        '
        Me.Button_Save_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.Button_Save_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Save_ODF.Location = New System.Drawing.Point(12, 670)
        Me.Button_Save_ODF.Name = "Button_Save_ODF"
        Me.Button_Save_ODF.Size = New System.Drawing.Size(128, 50)
        Me.Button_Save_ODF.TabIndex = 4
        Me.Button_Save_ODF.Text = "Save Organ Definition"
        Me.Button_Save_ODF.UseVisualStyleBackColor = False
        '
        'ButtonUndo
        '
        Me.ButtonUndo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUndo.Location = New System.Drawing.Point(899, 670)
        Me.ButtonUndo.Name = "ButtonUndo"
        Me.ButtonUndo.Size = New System.Drawing.Size(131, 50)
        Me.ButtonUndo.TabIndex = 5
        Me.ButtonUndo.Text = "Cancel all the modifications"
        Me.ButtonUndo.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.RadioFindLabel)
        Me.Panel1.Controls.Add(Me.RadioFindGeneral)
        Me.Panel1.Controls.Add(Me.RadioFindCtrl)
        Me.Panel1.Controls.Add(Me.RadioFindKbd)
        Me.Panel1.Controls.Add(Me.ButtonFind)
        Me.Panel1.Controls.Add(Me.RadioFindPage)
        Me.Panel1.Controls.Add(Me.RadioFindTremulant)
        Me.Panel1.Controls.Add(Me.RadioFindEnclosure)
        Me.Panel1.Controls.Add(Me.RadioFindCoupler)
        Me.Panel1.Controls.Add(Me.RadioFindStop)
        Me.Panel1.Controls.Add(Me.RadioFindStopRank)
        Me.Panel1.Controls.Add(Me.RadioFindRank)
        Me.Panel1.Controls.Add(Me.RadioFindRequired)
        Me.Panel1.Controls.Add(Me.RadioFindDivision)
        Me.Panel1.Location = New System.Drawing.Point(160, 666)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(698, 72)
        Me.Panel1.TabIndex = 6
        '
        'RadioFindLabel
        '
        Me.RadioFindLabel.AutoSize = True
        Me.RadioFindLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindLabel.Location = New System.Drawing.Point(528, 4)
        Me.RadioFindLabel.Name = "RadioFindLabel"
        Me.RadioFindLabel.Size = New System.Drawing.Size(74, 20)
        Me.RadioFindLabel.TabIndex = 14
        Me.RadioFindLabel.TabStop = True
        Me.RadioFindLabel.Text = "<Label>"
        Me.RadioFindLabel.UseVisualStyleBackColor = True
        '
        'RadioFindGeneral
        '
        Me.RadioFindGeneral.AutoSize = True
        Me.RadioFindGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindGeneral.Location = New System.Drawing.Point(8, 4)
        Me.RadioFindGeneral.Name = "RadioFindGeneral"
        Me.RadioFindGeneral.Size = New System.Drawing.Size(95, 20)
        Me.RadioFindGeneral.TabIndex = 13
        Me.RadioFindGeneral.TabStop = True
        Me.RadioFindGeneral.Text = "<_General>"
        Me.RadioFindGeneral.UseVisualStyleBackColor = True
        '
        'RadioFindCtrl
        '
        Me.RadioFindCtrl.AutoSize = True
        Me.RadioFindCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindCtrl.Location = New System.Drawing.Point(311, 47)
        Me.RadioFindCtrl.Name = "RadioFindCtrl"
        Me.RadioFindCtrl.Size = New System.Drawing.Size(203, 20)
        Me.RadioFindCtrl.TabIndex = 12
        Me.RadioFindCtrl.TabStop = True
        Me.RadioFindCtrl.Text = "<CustomDisplayControlStyle>"
        Me.RadioFindCtrl.UseVisualStyleBackColor = True
        '
        'RadioFindKbd
        '
        Me.RadioFindKbd.AutoSize = True
        Me.RadioFindKbd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindKbd.Location = New System.Drawing.Point(312, 25)
        Me.RadioFindKbd.Name = "RadioFindKbd"
        Me.RadioFindKbd.Size = New System.Drawing.Size(220, 20)
        Me.RadioFindKbd.TabIndex = 11
        Me.RadioFindKbd.TabStop = True
        Me.RadioFindKbd.Text = "<CustomDisplayKeyboardStyle>"
        Me.RadioFindKbd.UseVisualStyleBackColor = True
        '
        'ButtonFind
        '
        Me.ButtonFind.Location = New System.Drawing.Point(576, 37)
        Me.ButtonFind.Name = "ButtonFind"
        Me.ButtonFind.Size = New System.Drawing.Size(105, 26)
        Me.ButtonFind.TabIndex = 0
        Me.ButtonFind.Text = "SEARCH"
        Me.ButtonFind.UseVisualStyleBackColor = True
        '
        'RadioFindPage
        '
        Me.RadioFindPage.AutoSize = True
        Me.RadioFindPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindPage.Location = New System.Drawing.Point(312, 4)
        Me.RadioFindPage.Name = "RadioFindPage"
        Me.RadioFindPage.Size = New System.Drawing.Size(164, 20)
        Me.RadioFindPage.TabIndex = 10
        Me.RadioFindPage.TabStop = True
        Me.RadioFindPage.Text = "<CustomDisplayPage>"
        Me.RadioFindPage.UseVisualStyleBackColor = True
        '
        'RadioFindTremulant
        '
        Me.RadioFindTremulant.AutoSize = True
        Me.RadioFindTremulant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindTremulant.Location = New System.Drawing.Point(208, 46)
        Me.RadioFindTremulant.Name = "RadioFindTremulant"
        Me.RadioFindTremulant.Size = New System.Drawing.Size(100, 20)
        Me.RadioFindTremulant.TabIndex = 9
        Me.RadioFindTremulant.TabStop = True
        Me.RadioFindTremulant.Text = "<Tremulant>"
        Me.RadioFindTremulant.UseVisualStyleBackColor = True
        '
        'RadioFindEnclosure
        '
        Me.RadioFindEnclosure.AutoSize = True
        Me.RadioFindEnclosure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindEnclosure.Location = New System.Drawing.Point(209, 25)
        Me.RadioFindEnclosure.Name = "RadioFindEnclosure"
        Me.RadioFindEnclosure.Size = New System.Drawing.Size(100, 20)
        Me.RadioFindEnclosure.TabIndex = 8
        Me.RadioFindEnclosure.TabStop = True
        Me.RadioFindEnclosure.Text = "<Enclosure>"
        Me.RadioFindEnclosure.UseVisualStyleBackColor = True
        '
        'RadioFindCoupler
        '
        Me.RadioFindCoupler.AutoSize = True
        Me.RadioFindCoupler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindCoupler.Location = New System.Drawing.Point(209, 4)
        Me.RadioFindCoupler.Name = "RadioFindCoupler"
        Me.RadioFindCoupler.Size = New System.Drawing.Size(87, 20)
        Me.RadioFindCoupler.TabIndex = 7
        Me.RadioFindCoupler.TabStop = True
        Me.RadioFindCoupler.Text = "<Coupler>"
        Me.RadioFindCoupler.UseVisualStyleBackColor = True
        '
        'RadioFindStop
        '
        Me.RadioFindStop.AutoSize = True
        Me.RadioFindStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindStop.Location = New System.Drawing.Point(106, 46)
        Me.RadioFindStop.Name = "RadioFindStop"
        Me.RadioFindStop.Size = New System.Drawing.Size(68, 20)
        Me.RadioFindStop.TabIndex = 6
        Me.RadioFindStop.TabStop = True
        Me.RadioFindStop.Text = "<Stop>"
        Me.RadioFindStop.UseVisualStyleBackColor = True
        '
        'RadioFindStopRank
        '
        Me.RadioFindStopRank.AutoSize = True
        Me.RadioFindStopRank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindStopRank.Location = New System.Drawing.Point(107, 25)
        Me.RadioFindStopRank.Name = "RadioFindStopRank"
        Me.RadioFindStopRank.Size = New System.Drawing.Size(100, 20)
        Me.RadioFindStopRank.TabIndex = 5
        Me.RadioFindStopRank.TabStop = True
        Me.RadioFindStopRank.Text = "<StopRank>"
        Me.RadioFindStopRank.UseVisualStyleBackColor = True
        '
        'RadioFindRank
        '
        Me.RadioFindRank.AutoSize = True
        Me.RadioFindRank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindRank.Location = New System.Drawing.Point(107, 4)
        Me.RadioFindRank.Name = "RadioFindRank"
        Me.RadioFindRank.Size = New System.Drawing.Size(72, 20)
        Me.RadioFindRank.TabIndex = 4
        Me.RadioFindRank.TabStop = True
        Me.RadioFindRank.Text = "<Rank>"
        Me.RadioFindRank.UseVisualStyleBackColor = True
        '
        'RadioFindRequired
        '
        Me.RadioFindRequired.AutoSize = True
        Me.RadioFindRequired.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindRequired.Location = New System.Drawing.Point(7, 44)
        Me.RadioFindRequired.Name = "RadioFindRequired"
        Me.RadioFindRequired.Size = New System.Drawing.Size(96, 20)
        Me.RadioFindRequired.TabIndex = 3
        Me.RadioFindRequired.TabStop = True
        Me.RadioFindRequired.Text = "<Required>"
        Me.RadioFindRequired.UseVisualStyleBackColor = True
        '
        'RadioFindDivision
        '
        Me.RadioFindDivision.AutoSize = True
        Me.RadioFindDivision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFindDivision.Location = New System.Drawing.Point(7, 25)
        Me.RadioFindDivision.Name = "RadioFindDivision"
        Me.RadioFindDivision.Size = New System.Drawing.Size(88, 20)
        Me.RadioFindDivision.TabIndex = 2
        Me.RadioFindDivision.TabStop = True
        Me.RadioFindDivision.Text = "<Division>"
        Me.RadioFindDivision.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_CODF_Box})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1116, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_CODF_Box
        '
        Me.Menu_CODF_Box.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Close_CODF_window})
        Me.Menu_CODF_Box.Name = "Menu_CODF_Box"
        Me.Menu_CODF_Box.Size = New System.Drawing.Size(42, 20)
        Me.Menu_CODF_Box.Text = "Files"
        '
        'Menu_Close_CODF_window
        '
        Me.Menu_Close_CODF_window.Name = "Menu_Close_CODF_window"
        Me.Menu_Close_CODF_window.Size = New System.Drawing.Size(170, 22)
        Me.Menu_Close_CODF_window.Text = "Close this window"
        '
        'FormODF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1116, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ButtonUndo)
        Me.Controls.Add(Me.Button_Save_ODF)
        Me.Controls.Add(Me.RTB)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormODF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CUSTOM ORGAN DEFINITION FILE"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RTB As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Save_ODF As System.Windows.Forms.Button
    Friend WithEvents ButtonUndo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioFindRequired As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindDivision As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents RadioFindStopRank As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindRank As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindStop As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindTremulant As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindEnclosure As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindCoupler As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindPage As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindCtrl As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindKbd As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFindLabel As System.Windows.Forms.RadioButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_CODF_Box As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Close_CODF_window As System.Windows.Forms.ToolStripMenuItem
End Class
