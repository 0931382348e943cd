Imports Microsoft.Win32

''' <summary>
''' ライセンス画面。試用開始ボタンは開始日を記録してレイアウト編集画面を開く。clsMain は試用期間が
''' 過ぎていると btnSample を無効にして表示する。
''' </summary>
Public Class frmLicense

    Private Sub btnSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSample.Click
        ' clsMain reads this value back with Date.Parse and adds ten days for the trial period.
        Dim KeyRegist As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\ExampleVendor\ProQRCardCreator\License")
        Try
            KeyRegist.SetValue("Date", Today.ToString("yyyy/MM/dd"))
        Finally
            KeyRegist.Close()
        End Try

        ' This form runs the message loop, so it is hidden rather than closed. Closing frmMenu ends
        ' the application through its FormClosed handler.
        Dim frm As New frmMenu()
        frm.Show()
        Me.Hide()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
