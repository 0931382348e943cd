''' <summary>
''' 起動中に表示する画面。clsMain が lblMessage に文言を設定し、ライセンス確認の後に閉じる。
''' </summary>
Public Class frmSplash

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        lblVersion.Text = "Ver-" & Application.ProductVersion
    End Sub

End Class
