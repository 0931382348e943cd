<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteTemplate

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Text = "削除"
        '
        'frmDeleteTemplate
        '
        Me.Name = "frmDeleteTemplate"
        Me.Text = "保存ファイルの削除"
        Me.ResumeLayout(False)

    End Sub

End Class
