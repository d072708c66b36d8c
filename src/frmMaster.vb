Public Class frmMaster

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modFrmCtrl.initFormLoad()
        'Environment-Tab nur bei HideEnviroment=FALSE
        If bolHideTab Then TabControl.TabPages.Remove(TabPage3)
    End Sub

    'Log-Files Tab
    Private Sub BtnLogRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogRefresh.Click
        modFrmCtrl.logFilesList()
    End Sub

    Private Sub BtnLogShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogShow.Click
        modFrmCtrl.logFilesSelected()
    End Sub

    Private Sub BtnLogDeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogDeSelect.Click
        modFrmCtrl.logFilesDeSelect()
    End Sub

    Private Sub BtnLogDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogDelete.Click
        modFrmCtrl.logFilesDelete()
    End Sub

    Private Sub BtnLogGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogGraph.Click
        modFrmCtrl.logFilesToGraph()
    End Sub

End Class
