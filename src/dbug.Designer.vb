<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbug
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
        Me.RTB = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RTB
        '
        Me.RTB.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.RTB.Location = New System.Drawing.Point(12, 16)
        Me.RTB.Name = "RTB"
        Me.RTB.ReadOnly = True
        Me.RTB.Size = New System.Drawing.Size(337, 519)
        Me.RTB.TabIndex = 0
        Me.RTB.Text = ""
        '
        'dbug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(361, 548)
        Me.Controls.Add(Me.RTB)
        Me.Name = "dbug"
        Me.Text = "dbug"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RTB As RichTextBox
End Class
