''' <summary>
''' バージョン情報画面。frmMenu はこれを自分を Owner にして表示し、自分は非表示になる。
''' </summary>
Public Class frmAbout

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        lblVersion.Text = "Ver-" & Application.ProductVersion
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The hidden menu form is shown again when this form closes.
        Me.Owner.Show()
    End Sub

End Class
