Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Threading
Public Class clsMain

    <STAThread()>
    Public Shared Sub Main()

        ' 多重起動用のミューテックス
        Dim createdNew As Boolean
        ' Because the mutex is named, a second instance finds it already existing, gets createdNew
        ' False, and only shows the message.
        Dim mutex As New Mutex(True, "ProQRCardCreator", createdNew)
        If Not createdNew Then
            MessageBox.Show("多重起動はできません。")
        Else

            mutex.ReleaseMutex()
            'スプラッシュ画面を表示
            Dim frmSp As New frmSplash()
            frmSp.Show()
            frmSp.lblMessage.Text = "只今、アプリケーションを起動中です...しばらくお待ちください。"
            frmSp.Update()
            Cursor.Current = Cursors.WaitCursor

            'レジストリからライセンスキーを取得する
            Dim KeyRegist As RegistryKey
            ' The license state decides the start screen. With no key the license form opens. With
            ' no Date value the Key value decides. With a Date value the trial period is checked.
            KeyRegist = Registry.CurrentUser.OpenSubKey("Software\ExampleVendor\ProQRCardCreator\License")
            If KeyRegist Is Nothing Then 'キーが存在しない場合の処理
                Cursor.Current = Cursors.Default
                frmSp.Close()

                Dim frmL As New frmLicense()
                Application.Run(frmL)
            Else 'キーが存在する場合の処理
                Dim strStartDate As String = CType(KeyRegist.GetValue("Date", "default"), String)
                ' An empty or missing Date is treated as a licensed install. A present Key then
                ' opens the menu directly.
                If strStartDate = "default" Or strStartDate = String.Empty Then

                    Dim stKey As String = CType(KeyRegist.GetValue("Key", "default"), String)
                    If stKey = "default" Or stKey = String.Empty Then
                        Cursor.Current = Cursors.Default
                        frmSp.Close()
                        Dim frmL As New frmLicense()
                        Application.Run(frmL)
                    Else
                        Cursor.Current = Cursors.Default
                        frmSp.Close()
                        Dim frm As New frmMenu()
                        Application.Run(frm)
                    End If
                Else
                    'ネット接続がない場合は処理を中止する
                    If Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
                        Dim dtTrialEndDate As Date
                        Dim iTrialEndDate As Integer

                        Dim req As System.Net.WebRequest
                        Dim res As System.Net.WebResponse

                        'サーバーに接続し、日付を取得
                        req = System.Net.WebRequest.Create("http://timecheck.example/")
                        ' Any failure of the request is uncaught here and ends startup.
                        res = req.GetResponse()

                        ' The current day comes from the server's HTTP Date header rather than the
                        ' local clock.
                        Dim svrDate As DateTime = DateTime.Parse(res.Headers("Date")).ToLocalTime
                        'レジストリで記憶していた日付に10日追加して試用期間とする。
                        dtTrialEndDate = Date.Parse(strStartDate)
                        ' The trial ends 10 days after the stored start date.
                        dtTrialEndDate = dtTrialEndDate.AddDays(10)

                        '現在の日付とレジストリで記憶していた日付から10日を超えている場合
                        iTrialEndDate = CType(DateDiff("d", svrDate.ToString("yyyy/MM/dd"), dtTrialEndDate.ToString("yyyy/MM/dd")), Integer)
                        ' iTrialEndDate counts the days from the server date to the trial end. For
                        ' example, 7 days after the start it is 3. On day 10 it is 0, and the
                        ' trial counts as expired.
                        If iTrialEndDate <= 0 Then '試用期間を超えた場合、処理を中止する
                            Cursor.Current = Cursors.Default
                            frmSp.Close()
                            MessageBox.Show("試用期間が経過しました。ライセンスを取得してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                            Dim frmL As New frmLicense()
                            ' An expired trial reopens the license form with the sample button
                            ' disabled.
                            frmL.btnSample.Enabled = False
                            Application.Run(frmL)

                        Else

                            Cursor.Current = Cursors.Default
                            frmSp.Close()
                            MessageBox.Show("あと、試用期間は" + iTrialEndDate.ToString + "日間です。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                            Dim frm As New frmMenu()
                            Application.Run(frm)
                        End If
                    Else
                        Cursor.Current = Cursors.Default
                        frmSp.Close()
                        ' Without a network no form is run, so Main ends after this message.
                        MessageBox.Show("ネットワークに接続できません。接続状況を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If

                End If

            End If

        End If
        ' The named mutex lives as long as this object; it is kept until the program ends.
        GC.KeepAlive(mutex)

    End Sub

End Class
