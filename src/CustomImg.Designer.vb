<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomImg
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpenFileDialogForImg = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonLoadImage = New System.Windows.Forms.Button()
        Me.PictureBoxCustomImage = New System.Windows.Forms.PictureBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelImgSize = New System.Windows.Forms.Label()
        Me.LabelImageInfos = New System.Windows.Forms.Label()
        CType(Me.PictureBoxCustomImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "You can use your own background image."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(404, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Your custom image must be stored in the folder OrganInstallationPackages/0011154"
        '
        'ButtonLoadImage
        '
        Me.ButtonLoadImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLoadImage.Location = New System.Drawing.Point(24, 89)
        Me.ButtonLoadImage.Name = "ButtonLoadImage"
        Me.ButtonLoadImage.Size = New System.Drawing.Size(128, 32)
        Me.ButtonLoadImage.TabIndex = 2
        Me.ButtonLoadImage.Text = "Load Image"
        Me.ButtonLoadImage.UseVisualStyleBackColor = True
        '
        'PictureBoxCustomImage
        '
        Me.PictureBoxCustomImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.PictureBoxCustomImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxCustomImage.Location = New System.Drawing.Point(185, 89)
        Me.PictureBoxCustomImage.Name = "PictureBoxCustomImage"
        Me.PictureBoxCustomImage.Size = New System.Drawing.Size(508, 320)
        Me.PictureBoxCustomImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxCustomImage.TabIndex = 3
        Me.PictureBoxCustomImage.TabStop = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(24, 328)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(128, 32)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(24, 377)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(128, 32)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(23, 269)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 44)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Please, use OK or Cancel buttons  to close this window"
        '
        'LabelImgSize
        '
        Me.LabelImgSize.AutoSize = True
        Me.LabelImgSize.Location = New System.Drawing.Point(30, 66)
        Me.LabelImgSize.Name = "LabelImgSize"
        Me.LabelImgSize.Size = New System.Drawing.Size(25, 13)
        Me.LabelImgSize.TabIndex = 7
        Me.LabelImgSize.Text = "size"
        '
        'LabelImageInfos
        '
        Me.LabelImageInfos.AutoSize = True
        Me.LabelImageInfos.Location = New System.Drawing.Point(25, 155)
        Me.LabelImageInfos.Name = "LabelImageInfos"
        Me.LabelImageInfos.Size = New System.Drawing.Size(39, 13)
        Me.LabelImageInfos.TabIndex = 8
        Me.LabelImageInfos.Text = "Label4"
        '
        'CustomImg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(725, 440)
        Me.Controls.Add(Me.LabelImageInfos)
        Me.Controls.Add(Me.LabelImgSize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.PictureBoxCustomImage)
        Me.Controls.Add(Me.ButtonLoadImage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "CustomImg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Backgroung Picture"
        CType(Me.PictureBoxCustomImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents OpenFileDialogForImg As OpenFileDialog
    Friend WithEvents ButtonLoadImage As Button
    Friend WithEvents PictureBoxCustomImage As PictureBox
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelImgSize As Label
    Friend WithEvents LabelImageInfos As Label
End Class
