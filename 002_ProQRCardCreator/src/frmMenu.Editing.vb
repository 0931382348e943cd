' Runs the main editing form of a QR business-card tool. On load it sets up a shared font dialog
' and the QR barcode object, moves the card's labels, two pictures and the QR panel onto the
' preview picture, and fills a tree with PNG files from three configured folders. MouseDown
' selects an item by giving it the Highlight background and MouseMove drags it by a grab offset.
' Click loads the item into the edit boxes, and the text-change handlers write edits back to every
' highlighted label, so the Highlight colour is the selection state all handlers read. Labels 6 to
' 11 show an editable prefix held in Tag plus the typed value. The QR content is either typed text
' or the body of Label10 or Label11.
Imports System.Reflection
Imports System.Configuration
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System
Imports System.Collections
Imports System.Drawing
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Windows.Forms


Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    '全般処理用フォントダイアログ定義
    Private fdCommon As New FontDialog

    'QRコード出力用バーコードオブジェクト
    Public bcCommon As New DotNetBarcode

    ''' <summary>
    ''' Set by every item click in ComLabel_Click and cleared only when the user confirms closing,
    ''' so an untouched card closes without a prompt.
    ''' </summary>
    Private bolModifyFlag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closing this form ends the whole application, including any other open forms, after
    ''' FormClosing has allowed the close.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Answering No sets e.Cancel, so the form stays open with the flag still set and the question
    ''' comes back on the next close.
    ''' </summary>
    Private Sub frmMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bolModifyFlag = True Then
            Dim msgResult As DialogResult
            msgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認メッセージ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If msgResult = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                bolModifyFlag = False
            End If
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ツール名とバージョンをタイトルに設定
        Me.Text = Me.Text & "【ＱＲ名刺カード作成ツール Ver-" & Application.ProductVersion & "】"

        '全般処理用フォントダイアログに初期フォントを設定
        fdCommon.Font = txtDispTitle.Font
        ' Size is limited to 10–30 points and the colour picker is shown, so the colour the user
        ' picks reaches fdCommon.Color and btnFontSet_Click can apply it.
        fdCommon.Color = txtDispTitle.ForeColor
        fdCommon.MaxSize = 30
        fdCommon.MinSize = 10
        fdCommon.FontMustExist = True
        fdCommon.AllowVerticalFonts = True
        fdCommon.ShowColor = True

        'QRコード用のバーコードオブジェクト設定
        bcCommon.Type = DotNetBarcode.Types.QR
        ' The QR is drawn in black on a transparent background so the card image shows through;
        ' MouseDown switches the background to Highlight when the QR panel is selected.
        bcCommon.PrintCheckDigitChar = True
        'QRコードの背景色は透明とする
        bcCommon.BackGroundColor = Color.Transparent
        'QRコード色は黒とする
        bcCommon.BarColor = Color.Black

        '色選択コンボボックスを作成する
        Me.cmbQrColor.Items.Clear()

        '色選択コンボボックス用ディクショナリ作成
        Dim dicColor As New ArrayList

        ' Each entry pairs a Color name such as "Black" (Key, the SelectedValue) with a Japanese
        ' caption (Value, the text shown).
        dicColor.Add(New DictionaryEntry(Color.Black.Name, "黒色"))
        dicColor.Add(New DictionaryEntry(Color.Blue.Name, "青色"))
        dicColor.Add(New DictionaryEntry(Color.Green.Name, "緑色"))
        dicColor.Add(New DictionaryEntry(Color.Cyan.Name, "水色"))
        dicColor.Add(New DictionaryEntry(Color.Red.Name, "赤色"))
        dicColor.Add(New DictionaryEntry(Color.Violet.Name, "明るい紫"))
        dicColor.Add(New DictionaryEntry(Color.Teal.Name, "明るい緑"))
        dicColor.Add(New DictionaryEntry(Color.SlateGray.Name, "灰色"))

        Me.cmbQrColor.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbQrColor.DataSource = dicColor
        Me.cmbQrColor.ValueMember = "Key"
        Me.cmbQrColor.DisplayMember = "Value"
        ' Binding DataSource already selects index 0, so going through -1 makes the move to 0 a
        ' real index change and fires SelectedIndexChanged for the first colour.
        Me.cmbQrColor.SelectedIndex = -1
        Me.cmbQrColor.SelectedIndex = 0

        '表示コントロール配列の作成
        Me.lblDispArray = {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label11}
        '名刺イメージは前面に出す必要がある
        Me.picPreview.Controls.Add(Me.picLogo)
        ' Once a control is added to picPreview its Location counts from picPreview's corner
        ' rather than the form's. So the preview's offset is subtracted: a label designed at form
        ' (250,120) with picPreview at (200,100) ends up at (50,20) and stays where it was on
        ' screen.
        Me.picLogo.Top = Me.picLogo.Top - Me.picPreview.Top
        Me.picLogo.Left = Me.picLogo.Left - Me.picPreview.Left
        Me.picPreview.Controls.Add(Me.picOwner)
        Me.picOwner.Top = Me.picOwner.Top - Me.picPreview.Top
        Me.picOwner.Left = Me.picOwner.Left - Me.picPreview.Left

        Me.picPreview.Controls.Add(Me.pnlQrCode)
        Me.pnlQrCode.Top = Me.pnlQrCode.Top - Me.picPreview.Top
        Me.pnlQrCode.Left = Me.pnlQrCode.Left - Me.picPreview.Left

        ' Labels are reparented the same way, so all later positions (txtDispX/Y, dragging) are in
        ' picPreview coordinates.
        For i% = 0 To lblDispArray.Length - 1
            picPreview.Controls.Add(lblDispArray(i))
            lblDispArray(i).Top = lblDispArray(i).Top - Me.picPreview.Top
            lblDispArray(i).Left = lblDispArray(i).Left - Me.picPreview.Left
        Next

        '画像系ファイルを表示
        Dim TreeBusinessNode As New TreeNode
        Dim TreePersonNode As New TreeNode
        Dim TreeSilhouetteNode As New TreeNode
        ' The setting is appended to the exe folder without a separator, so it must start with a
        ' backslash. GetFiles throws if the folder does not exist.
        Dim curFileFolder As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + ConfigurationManager.AppSettings("BusinessCurFolder")
        pngFiles = System.IO.Directory.GetFiles(curFileFolder, "*.png")
        Array.Sort(pngFiles)
        TreeBusinessNode.Nodes.Clear()
        ' Node caption is the setting with every backslash removed. Folder nodes get an empty Tag,
        ' while each file node's Tag holds its full path and its caption the bare file name.
        TreeBusinessNode.Text = ConfigurationManager.AppSettings("BusinessCurFolder").Replace("\", "")
        TreeBusinessNode.Tag = String.Empty
        For i = 0 To pngFiles.Length - 1
            TreeBusinessNode.Nodes.Add(System.IO.Path.GetFileNameWithoutExtension(pngFiles(i)))
            TreeBusinessNode.Nodes(i).Tag = pngFiles(i)
        Next i
        treeTemplate.Nodes.Add(TreeBusinessNode)

        ' Same steps for the second folder; pngFiles is reused, so after load it holds only the
        ' last folder's list.
        curFileFolder = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + ConfigurationManager.AppSettings("PersonalCurFolder")
        pngFiles = System.IO.Directory.GetFiles(curFileFolder, "*.png")
        Array.Sort(pngFiles)
        TreePersonNode.Nodes.Clear()
        TreePersonNode.Text = ConfigurationManager.AppSettings("PersonalCurFolder").Replace("\", "")
        TreePersonNode.Tag = String.Empty
        For i = 0 To pngFiles.Length - 1
            TreePersonNode.Nodes.Add(System.IO.Path.GetFileNameWithoutExtension(pngFiles(i)))
            TreePersonNode.Nodes(i).Tag = pngFiles(i)
        Next i
        treeTemplate.Nodes.Add(TreePersonNode)

        curFileFolder = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + ConfigurationManager.AppSettings("SilhouetteCurFolder")
        pngFiles = System.IO.Directory.GetFiles(curFileFolder, "*.png")
        Array.Sort(pngFiles)
        TreeSilhouetteNode.Nodes.Clear()
        TreeSilhouetteNode.Text = ConfigurationManager.AppSettings("SilhouetteCurFolder").Replace("\", "")
        TreeSilhouetteNode.Tag = String.Empty
        For i = 0 To pngFiles.Length - 1
            TreeSilhouetteNode.Nodes.Add(System.IO.Path.GetFileNameWithoutExtension(pngFiles(i)))
            TreeSilhouetteNode.Nodes(i).Tag = pngFiles(i)
        Next i
        treeTemplate.Nodes.Add(TreeSilhouetteNode)

        ' The tree's Tag is set before treeTemplate_Click is called directly, so the handler runs
        ' with that value as if the user had clicked.
        treeTemplate.Tag = 0
        treeTemplate_Click(treeTemplate, New EventArgs)

        treeTemplate.HotTracking = True
        treeTemplate.ExpandAll()
        ' Selects the first PNG of the first folder; if that folder has no PNG files, Nodes(0)
        ' throws ArgumentOutOfRangeException and the load stops here.
        treeTemplate.SelectedNode = treeTemplate.Nodes(0).Nodes(0)
        treeTemplate.Nodes(0).EnsureVisible()

        treeTemplate.Focus()

    End Sub

    ''' <summary>
    ''' Repaints the form and its children whenever it regains focus, such as when the user comes
    ''' back from another window.
    ''' </summary>
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Refresh()
    End Sub

    Private Sub txtCommonCheck_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDispTitle.KeyPress, txtQrCode.KeyPress, txtLabelTitle.KeyPress
        ' Any listed character typed into the title, label or QR text boxes is swallowed: Handled
        ' = True stops it from reaching the box.
        If e.KeyChar = ">" Or e.KeyChar = "<" Or e.KeyChar = "," Or e.KeyChar = "%" Or e.KeyChar = "?" Or e.KeyChar = "~" Or e.KeyChar = "\" Or e.KeyChar = "'" Or e.KeyChar = """" Or e.KeyChar = "&" Or e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "*" Then
            e.KeyChar = ""
            e.Handled = True
        End If
    End Sub

    Private Sub ComLabel_MouseDown(sender As Object, e As MouseEventArgs) Handles Label1.MouseDown, Label2.MouseDown, Label3.MouseDown, Label4.MouseDown, Label5.MouseDown, Label6.MouseDown, Label7.MouseDown, Label8.MouseDown, Label9.MouseDown, Label10.MouseDown, Label11.MouseDown _
            , pnlQrCode.MouseDown, picOwner.MouseDown, picLogo.MouseDown
        ' The pressed item is selected by its Highlight background; with Ctrl held the others stay
        ' selected. The QR code is drawn over the panel, so its background colour follows too.
        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then
            For i As Integer = 0 To lblDispArray.Length - 1
                lblDispArray(i).BackColor = Color.Transparent
            Next
            picLogo.BackColor = Color.Transparent
            picOwner.BackColor = Color.Transparent
            pnlQrCode.BackColor = Color.Transparent
            bcCommon.BackGroundColor = Color.Transparent
        End If
        sender.BackColor = SystemColors.Highlight
        If sender Is pnlQrCode Then
            bcCommon.BackGroundColor = SystemColors.Highlight
        End If
        ' The grab offset is measured the way ComLabel_MouseMove places the item, so dragging
        ' keeps the item under the same point of the cursor.
        Dim mousePos As Size = Me.PointToClient(Cursor.Position)
        ' Example: cursor at form (260,130), picPreview at (200,100), item at (40,20) gives offset
        ' (20,10). MouseMove then puts the item at (60,30) − (20,10) = (40,20), so nothing jumps.
        dragOffset = New Size(mousePos.Width - Me.picPreview.Left - sender.Left, mousePos.Height - Me.picPreview.Top - sender.Top)
        ' The move cursor lasts until MouseUp resets it.
        Me.Cursor = Cursors.SizeAll
    End Sub

    Private Sub ComLabel_MouseUp(sender As Object, e As MouseEventArgs) Handles Label1.MouseUp, Label2.MouseUp, Label3.MouseUp, Label4.MouseUp, Label5.MouseUp, Label6.MouseUp, Label7.MouseUp, Label8.MouseUp, Label9.MouseUp, Label10.MouseUp, Label11.MouseUp _
            , pnlQrCode.MouseUp, picOwner.MouseUp, picLogo.MouseUp
        ' Only the cursor is restored; the item stays wherever the last MouseMove placed it.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ComLabel_MouseMove(sender As Object, e As MouseEventArgs) Handles Label1.MouseMove, Label2.MouseMove, Label3.MouseMove, Label4.MouseMove, Label5.MouseMove, Label6.MouseMove, Label7.MouseMove, Label8.MouseMove, Label9.MouseMove, Label10.MouseMove, Label11.MouseMove _
            , pnlQrCode.MouseMove, picOwner.MouseMove, picLogo.MouseMove
        ' Moves only while the left button is held. sender is late-bound, so every wired control
        ' must expose Location.
        If e.Button = MouseButtons.Left Then
            Dim mousePos As Size = Me.PointToClient(Cursor.Position)
            mousePos.Height = mousePos.Height - Me.picPreview.Top
            mousePos.Width = mousePos.Width - Me.picPreview.Left
            sender.Location = CType(mousePos, Point) - dragOffset
        End If
    End Sub

    ''' <summary>
    ''' Four menu entries share this; Close goes through FormClosing's confirmation and then
    ''' FormClosed exits the application.
    ''' </summary>
    Private Sub 終了XToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 終了XToolStripMenuItem.Click, ToolStripMenuItem19.Click, ToolStripMenuItem13.Click, ToolStripMenuItem7.Click
        Me.Close()
    End Sub

    Private Sub 操作手順書MToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem21.Click, ToolStripMenuItem15.Click, ToolStripMenuItem9.Click, ToolStripMenuItem4.Click

        ' The PDF is expected next to the executable. Process.Start opens it with the shell's
        ' associated program and throws if the file or the association is missing.
        Dim documentsPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\操作手順書.pdf"
        System.Diagnostics.Process.Start(documentsPath)

    End Sub

    Private Sub 著作権者ホームページHToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem22.Click, ToolStripMenuItem16.Click, ToolStripMenuItem10.Click, ToolStripMenuItem5.Click
        ' GetIsNetworkAvailable only reports that some network interface is up; it does not check
        ' that the site can be reached.
        If Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable = False Then
            MessageBox.Show("ネットワークに接続できません。接続状況を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Hands the address to the shell, which opens it in the default browser.
            System.Diagnostics.Process.Start("http://vendor.example/index.html")
        End If

    End Sub

    Private Sub バージョン情報AToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem17.Click, ToolStripMenuItem11.Click, ToolStripMenuItem23.Click, バージョン情報AToolStripMenuIte.Click
        Dim objAboutFrm As New frmAbout
        ' The about form is shown modeless with this form as owner, and this form is hidden rather
        ' than closed, so FormClosed and the exit do not run.
        objAboutFrm.Show(Me)
        Me.Hide()
    End Sub

    Private Sub btnFontSet_Click(sender As System.Object, e As System.EventArgs) Handles btnFontSet.Click
        ' Only OK applies the choice. Font and colour go to every highlighted label, while
        ' pictures and the QR panel are left alone. txtDispW ends up with the width of the last
        ' highlighted label in array order.
        If fdCommon.ShowDialog <> DialogResult.Cancel Then
            txtFont.Text = fdCommon.Font.Name & "," & fdCommon.Font.Size.ToString
            For i = 0 To lblDispArray.Length - 1
                If lblDispArray(i).BackColor = SystemColors.Highlight Then
                    lblDispArray(i).Font = fdCommon.Font
                    lblDispArray(i).ForeColor = fdCommon.Color
                    txtDispW.Text = lblDispArray(i).Width
                End If
            Next i
        End If
    End Sub

    Private Sub ComLabel_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click, Label2.Click, Label3.Click, Label4.Click, Label5.Click, Label6.Click, Label7.Click, Label8.Click, Label9.Click, Label10.Click, Label11.Click _
            , pnlQrCode.Click, picOwner.Click, picLogo.Click
        ' Click arrives after MouseDown, so the clicked item already carries the Highlight
        ' background that the handlers below test.
        bolModifyFlag = True
        ' A String Tag of Nothing or "" both compare equal to Nothing here, so the Else branch
        ' runs. Only a leading prefix is stripped: Tag "ab" with Text "ab12ab" gives "12ab".
        If sender.tag <> Nothing Then
            ' Setting txtDispTitle fires txtDispTitle_TextChanged and rebuilds every highlighted
            ' label. Example: Label7 with Tag "TEL:" and Text "TEL:0123" puts "0123" in the box
            ' and is rebuilt as "TEL:0123"; with Text "0123" it becomes "TEL:0123".
            txtDispTitle.Text = If(sender.Text.StartsWith(sender.Tag), sender.Text.Substring(sender.Tag.Length), sender.Text)
        Else
            txtDispTitle.Text = sender.Text
        End If
        txtLabelTitle.Text = sender.Tag
        ' Labels 1–5, the two pictures and the QR panel have fixed Tags, shown read-only on a
        ' yellow background. Labels 6–11 let the user edit their prefix.
        Select Case sender.Name
            Case "Label1", "Label2", "Label3", "Label4", "Label5", "picLogo", "picOwner", "pnlQrCode"
                txtLabelTitle.ReadOnly = True
                txtLabelTitle.BackColor = Color.LemonChiffon
            Case Else
                txtLabelTitle.ReadOnly = False
                txtLabelTitle.BackColor = Color.White
        End Select

        btnNotDisp.Text = "非表示"
        btnNotQr.Text = "非表示"
        btnNotImage.Text = "非表示"

        ' Loading the item's font and colour into the shared dialog makes btnFontSet open on the
        ' current settings.
        fdCommon.Font = sender.Font
        fdCommon.Color = sender.ForeColor
        txtFont.Text = fdCommon.Font.Name & "," & fdCommon.Font.Size.ToString & "," & fdCommon.Color.Name
        txtDispX.Text = sender.Left
        txtDispY.Text = sender.Top
        txtDispW.Text = sender.Width
        ' The panel is chosen from the highlight state, not from sender, so during a Ctrl
        ' multi-selection a highlighted picture brings up the image panel even when a label was
        ' clicked.
        If Me.picLogo.BackColor = SystemColors.Highlight Or Me.picOwner.BackColor = SystemColors.Highlight Then
            Me.pnlPropertyEdit.Visible = False
            Me.pnlDispImage.Visible = True
            Me.pnlQrSelect.Visible = False
            Me.pnlDispInit.Visible = True
            ' For the pictures, Tag holds the image path rather than a prefix.
            txtImagePath.Text = sender.Tag
        ElseIf Me.pnlQrCode.BackColor = SystemColors.Highlight Then
            Me.pnlPropertyEdit.Visible = False
            Me.pnlDispImage.Visible = False
            Me.pnlQrSelect.Visible = True
            Me.pnlDispInit.Visible = True
        Else
            Me.pnlPropertyEdit.Visible = True
            Me.pnlDispImage.Visible = False
            Me.pnlQrSelect.Visible = False
            Me.pnlDispInit.Visible = True
        End If
        Me.FlowLayoutPanel1.Visible = True
        Me.ActiveControl = txtDispTitle
    End Sub

    ''' <summary>
    ''' Only indexes above 4 (Label6 to Label11) take the prefix; Labels 1–5 keep their Tag
    ''' unchanged.
    ''' </summary>
    Private Sub txtLabelTitle_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLabelTitle.TextChanged
        For i = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                If i > 4 Then
                    lblDispArray(i).Tag = txtLabelTitle.Text
                    ' Example: prefix "URL:" with txtDispTitle "abc" gives Text "URL:abc".
                    lblDispArray(i).Text = lblDispArray(i).Tag + txtDispTitle.Text
                End If
            End If
        Next i
    End Sub

    Private Sub txtDispTitle_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDispTitle.TextChanged
        For i = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                ' An empty box leaves only the Tag, so a prefixed label shows just its prefix.
                If txtDispTitle.Text.Length = 0 Then
                    lblDispArray(i).Text = lblDispArray(i).Tag
                Else
                    ' Labels 1–5 show the typed text as it is; the later labels show Tag followed
                    ' by it.
                    If i <= 4 Then
                        lblDispArray(i).Text = txtDispTitle.Text
                    Else
                        lblDispArray(i).Text = lblDispArray(i).Tag + txtDispTitle.Text
                    End If
                End If
            End If
        Next i
    End Sub

    Private Sub Common_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQrCode.TextChanged, Label10.TextChanged, Label11.TextChanged
        '直接入力の場合はテキスト変更時に値を保持
        If rdoText.Checked Then
            txtQrCode.Tag = txtQrCode.Text
        End If
        ' Runs for QR text edits and for changes to Label10 or Label11, so the QR panel is
        ' repainted whenever any of its possible sources changes.
        pnlQrCode.Refresh()
    End Sub

    Private Sub rdoCommon_Click(sender As System.Object, e As System.EventArgs) Handles rdoEmail.Click, rdoText.Click, rdoUrl.Click
        ' Acts only for the radio that ended up checked. The mail and URL choices copy the label
        ' text with its Tag prefix removed, which needs a non-Nothing Tag, since
        ' StartsWith(Nothing) throws.
        If sender.Checked = True Then
            If rdoEmail.Checked = True Then
                txtQrCode.Text = If(Label10.Text.StartsWith(Label10.Tag), Label10.Text.Substring(Label10.Tag.Length), Label10.Text)
                ' The box is disabled because its content now follows the label rather than
                ' typing.
                txtQrCode.Enabled = False
            ElseIf rdoUrl.Checked = True Then
                txtQrCode.Text = If(Label11.Text.StartsWith(Label11.Tag), Label11.Text.Substring(Label11.Tag.Length), Label11.Text)
                txtQrCode.Enabled = False
            Else
                txtQrCode.Text = txtQrCode.Tag
                txtQrCode.Enabled = True
            End If
            ' The chosen radio's name is kept in pnlQrSelect.Tag and the panel is repainted with
            ' the new choice.
            pnlQrSelect.Tag = sender.Name
            pnlQrSelect.Refresh()
        End If
    End Sub

End Class
