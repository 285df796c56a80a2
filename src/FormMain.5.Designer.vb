Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuPipesLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxIsPercussive As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonSaveCOD As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSelectUnselectAStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMixingStopsFromDifferentSamplesets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxCoupler31 As System.Windows.Forms.CheckBox
    Friend WithEvents CB53 As System.Windows.Forms.Label
    Friend WithEvents CB52 As System.Windows.Forms.Label
    Friend WithEvents CB51 As System.Windows.Forms.Label
    Friend WithEvents CB50 As System.Windows.Forms.Label
    Friend WithEvents CB49 As System.Windows.Forms.Label
    Friend WithEvents cb56 As System.Windows.Forms.Label
    Friend WithEvents CB55 As System.Windows.Forms.Label
    Friend WithEvents CB54 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxCoupler32 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCoupler33 As System.Windows.Forms.CheckBox
    Friend WithEvents CB60 As System.Windows.Forms.Label
    Friend WithEvents CB59 As System.Windows.Forms.Label
    Friend WithEvents CB58 As System.Windows.Forms.Label
    Friend WithEvents CB57 As System.Windows.Forms.Label
    Friend WithEvents CB70 As System.Windows.Forms.Label
    Friend WithEvents CB69 As System.Windows.Forms.Label
    Friend WithEvents CB68 As System.Windows.Forms.Label
    Friend WithEvents CB67 As System.Windows.Forms.Label
    Friend WithEvents CB66 As System.Windows.Forms.Label
    Friend WithEvents CB65 As System.Windows.Forms.Label
    Friend WithEvents CB64 As System.Windows.Forms.Label
    Friend WithEvents CB63 As System.Windows.Forms.Label
    Friend WithEvents CB62 As System.Windows.Forms.Label
    Friend WithEvents CB61 As System.Windows.Forms.Label
    Friend WithEvents CB80 As System.Windows.Forms.Label
    Friend WithEvents CB79 As System.Windows.Forms.Label
    Friend WithEvents CB78 As System.Windows.Forms.Label
    Friend WithEvents CB77 As System.Windows.Forms.Label
    Friend WithEvents CB76 As System.Windows.Forms.Label
    Friend WithEvents CB75 As System.Windows.Forms.Label
    Friend WithEvents CB74 As System.Windows.Forms.Label
End Class
