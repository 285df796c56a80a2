Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuSampleRate96 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_HarmonicShaping As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Open_a_Codf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DummyToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonTuningTool As System.Windows.Forms.Button
    Friend WithEvents Menu_Tuning_tool As System.Windows.Forms.ToolStripMenuItem
End Class
