Public Class frmMaster

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modFrmCtrl.initFormLoad()
        'Environment-Tab nur bei HideEnviroment=FALSE
        If bolHideTab Then TabControl.TabPages.Remove(TabPage3)
    End Sub

End Class
