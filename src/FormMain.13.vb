Imports Microsoft.VisualBasic.Devices


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region " Windows Controls "

#End Region

End Class
