' Event handlers for the main menu form that manage saved CSV files and the QR code preview. Both
' file buttons build a folder path from the program's own directory plus the DataBaseCurFolder
' setting, then search it and its subfolders for .csv files. They open a modal dialog only when at
' least one file is found. The preview panel is painted through bcCommon.WriteBar. The owner-drawn
' colour combo box sets bcCommon.BarColor and then repaints that panel.
Imports System.IO
Imports System.Configuration
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------
    '　処理名：保存ファイルの削除ボタン押下について
    '　機能　：押されたら、保存ファイルがある場合に保存ファイル削除確認画面を表示する。
    '----------------------------------------------------------------------------------------------------
    Private Sub btnFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDelete.Click
        ' The setting is joined by plain string concatenation, so it must supply its own leading
        ' separator: "C:\App" & "\Data" gives "C:\App\Data". GetFiles throws if the folder does
        ' not exist.
        Dim dirInfo As DirectoryInfo = New DirectoryInfo(System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().Location) _
            & ConfigurationManager.AppSettings("DataBaseCurFolder"))
        Dim frmDeleteTemplate As frmDeleteTemplate

        ' ファイル一覧の取得
        Dim files As FileInfo() = dirInfo.GetFiles( _
                "*.csv", SearchOption.AllDirectories _
            )

        ' ファイルがない場合
        If files.Length = 0 Then
            MessageBox.Show("保存ファイルが１件もありません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        '保存ファイル削除確認画面へ
        frmDeleteTemplate = New frmDeleteTemplate()
        ' ---確認画面　return OK以外の場合
        If frmDeleteTemplate.ShowDialog() <> DialogResult.OK Then
            ' A form shown with ShowDialog is only hidden when it closes, not disposed, so each
            ' exit path disposes it.
            frmDeleteTemplate.Dispose()
            Exit Sub
        End If
        frmDeleteTemplate.Dispose()
    End Sub

    '----------------------------------------------------------------------------------------------------
    '　処理名：印刷設定ボタン押下について
    '　機能　：押されたら、保存ファイルがある場合に印刷設定画面を表示する。
    '----------------------------------------------------------------------------------------------------
    Private Sub btnPrintSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSet.Click
        ' Same path rule as the delete button: the setting is appended directly to the program
        ' directory.
        Dim dirInfo As DirectoryInfo = New DirectoryInfo(System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().Location) _
            & ConfigurationManager.AppSettings("DataBaseCurFolder"))
        Dim frmPrintTemplate As frmPrintTemplate

        ' ファイル一覧の取得
        Dim files As FileInfo() = dirInfo.GetFiles( _
                "*.csv", SearchOption.AllDirectories _
            )

        ' ファイルがない場合
        If files.Length = 0 Then
            MessageBox.Show("保存ファイルが１件もありません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        '印刷設定画面へ
        frmPrintTemplate = New frmPrintTemplate()
        ' ---確認画面　return OK以外の場合
        If frmPrintTemplate.ShowDialog() <> DialogResult.OK Then
            ' Disposed on both paths for the same reason as the delete dialog.
            frmPrintTemplate.Dispose()
            Exit Sub
        End If
        frmPrintTemplate.Dispose()
    End Sub


    '----------------------------------------------------------------------------------------------------
    '　処理名：QR プレビュー描画
    '　機能　：パネルにQRコードを作成する
    '----------------------------------------------------------------------------------------------------
    Private Sub pnlQrCode_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlQrCode.Paint
        ' The whole panel, from its top-left corner to its current size, is handed over as the
        ' drawing area. The text is read again on every repaint, so the preview always shows the
        ' current box contents.
        bcCommon.WriteBar(txtQrCode.Text, 0, 0, pnlQrCode.Size.Width, pnlQrCode.Size.Height, e.Graphics)
    End Sub

    '----------------------------------------------------------------------------------------------------
    '　処理名：選択された色をQR色適用
    '----------------------------------------------------------------------------------------------------
    Private Sub cmbQrColor_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbQrColor.SelectedValueChanged
        If cmbQrColor.SelectedIndex >= 0 Then
            ' Each item is a DictionaryEntry whose Key is a colour name, for example "Red" gives
            ' Color.Red. Refresh repaints the panel at once, so the preview changes straight away.
            bcCommon.BarColor = Color.FromName(CStr(CType(cmbQrColor.Items(cmbQrColor.SelectedIndex), DictionaryEntry).Key))
            pnlQrCode.Refresh()
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    '　処理名：QR色選択用dropdownlist自己変容　色で選択可能にする
    '----------------------------------------------------------------------------------------------------
    Private Sub cmbQrColor_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cmbQrColor.DrawItem
        e.DrawBackground()
        Dim colorCombo As ComboBox = CType(sender, ComboBox)
        Dim cboLabel As String
        ' An index of -1 means no item is being drawn, for example an empty edit area, so the
        ' label falls back to the box's own text.
        If e.Index > -1 Then
            cboLabel = CStr(CType(cmbQrColor.Items(e.Index), DictionaryEntry).Value)
        Else
            cboLabel = colorCombo.Text
        End If

        Dim labelFont As Font = New Font(colorCombo.Font, FontStyle.Bold)
        Dim labelColor As SolidBrush
        If e.Index > -1 Then
            ' Each entry is drawn in its own colour, so the list can be read by colour as well as
            ' by label.
            labelColor = New SolidBrush(Color.FromName(CStr(CType(cmbQrColor.Items(e.Index), DictionaryEntry).Key)))
        Else
            labelColor = New SolidBrush(colorCombo.ForeColor)
        End If
        Try
            ' This centres the text vertically. A row 20 high with text 14 high gives an offset of
            ' 3.
            Dim offset As Single = (e.Bounds.Height - e.Graphics.MeasureString( _
                   cboLabel, labelFont).Height) / 2
            e.Graphics.DrawString(cboLabel, labelFont, labelColor, _
                e.Bounds.X, e.Bounds.Y + offset)
        Finally
            ' A new font and brush are made on every draw call. They are released here even if
            ' drawing throws.
            labelFont.Dispose()
            labelColor.Dispose()
        End Try
        e.DrawFocusRectangle()
    End Sub

End Class
