Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "界面"
#End Region
End Class
