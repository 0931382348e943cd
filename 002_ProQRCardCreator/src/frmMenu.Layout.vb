' Handles the card layout editor's commands: moving, hiding and re-imaging the selected card
' elements, and loading and saving a layout as a Shift-JIS CSV file. An element counts as selected
' when its BackColor equals SystemColors.Highlight; the arrow handlers move every element in that
' state, and treeTemplate_Click clears the state by resetting the colours to Transparent.
' subReadTemplateCsvData and btnSaveFile_Click share one row format keyed by control name in the
' first field, so a saved file loads back onto the same controls through FindControl. The shared
' bolModifyFlag marks unsaved changes: saving clears it, a failed save sets it again, and while it
' is set a tree selection loads nothing.
Imports System.Environment
Imports System.Windows.Forms
Imports System.Reflection
Imports System.IO
Imports DotNetBarcode

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    '↑キーボタン押下処理
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click

        ' Every highlighted label moves by the pitch, so several selected labels move together.
        ' Since Top grows downward, subtracting moves up: Top 40 with pitch 5 becomes 35. The Y
        ' box shows the last element moved, with the pictures and QR panel checked after the
        ' labels.
        For i As Integer = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                lblDispArray(i).Top = lblDispArray(i).Top - txtPitch.Value
                txtDispY.Text = lblDispArray(i).Top
            End If
        Next

        If picLogo.BackColor = SystemColors.Highlight Then
            picLogo.Top -= txtPitch.Value
            txtDispY.Text = picLogo.Top
        End If
        If picOwner.BackColor = SystemColors.Highlight Then
            picOwner.Top -= txtPitch.Value
            txtDispY.Text = picOwner.Top
        End If
        If pnlQrCode.BackColor = SystemColors.Highlight Then
            pnlQrCode.Top -= txtPitch.Value
            txtDispY.Text = pnlQrCode.Top
        End If
    End Sub

    '↓キーボタン押下処理
    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        ' Mirror of btnUp_Click: adding the pitch to Top moves the element down, so Top 40 with
        ' pitch 5 becomes 45.
        For i As Integer = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                lblDispArray(i).Top = lblDispArray(i).Top + txtPitch.Value
                txtDispY.Text = lblDispArray(i).Top
            End If
        Next

        If picLogo.BackColor = SystemColors.Highlight Then
            picLogo.Top += txtPitch.Value
            txtDispY.Text = picLogo.Top
        End If
        If picOwner.BackColor = SystemColors.Highlight Then
            picOwner.Top += txtPitch.Value
            txtDispY.Text = picOwner.Top
        End If
        If pnlQrCode.BackColor = SystemColors.Highlight Then
            pnlQrCode.Top += txtPitch.Value
            txtDispY.Text = pnlQrCode.Top
        End If
    End Sub

    '←キーボタン押下処理
    Private Sub btnLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeft.Click

        ' Same selection rule as the vertical moves, but it changes Left and reports it in the X
        ' box; Left 20 with pitch 5 becomes 15.
        For i As Integer = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                lblDispArray(i).Left = lblDispArray(i).Left - txtPitch.Value
                txtDispX.Text = lblDispArray(i).Left
            End If
        Next

        If picLogo.BackColor = SystemColors.Highlight Then
            picLogo.Left -= txtPitch.Value
            txtDispX.Text = picLogo.Left
        End If
        If picOwner.BackColor = SystemColors.Highlight Then
            picOwner.Left -= txtPitch.Value
            txtDispX.Text = picOwner.Left
        End If
        If pnlQrCode.BackColor = SystemColors.Highlight Then
            pnlQrCode.Left -= txtPitch.Value
            txtDispX.Text = pnlQrCode.Left
        End If

    End Sub

    ''' <summary>
    ''' Moves every highlighted element right by the pitch; Left 20 with pitch 5 becomes 25, shown
    ''' in the X box.
    ''' </summary>
    Private Sub btnRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRight.Click
        For i As Integer = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                lblDispArray(i).Left = lblDispArray(i).Left + txtPitch.Value
                txtDispX.Text = lblDispArray(i).Left
            End If
        Next

        If picLogo.BackColor = SystemColors.Highlight Then
            picLogo.Left += txtPitch.Value
            txtDispX.Text = picLogo.Left
        End If
        If picOwner.BackColor = SystemColors.Highlight Then
            picOwner.Left += txtPitch.Value
            txtDispX.Text = picOwner.Left
        End If
        If pnlQrCode.BackColor = SystemColors.Highlight Then
            pnlQrCode.Left += txtPitch.Value
            txtDispX.Text = pnlQrCode.Left
        End If
    End Sub

    ''' <summary>
    ''' Toggles each highlighted label on its own, so selected labels with mixed visibility each
    ''' flip. The button caption follows whichever label was toggled last.
    ''' </summary>
    Private Sub btnNotDisp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotDisp.Click
        For i As Integer = 0 To lblDispArray.Length - 1
            If lblDispArray(i).BackColor = SystemColors.Highlight Then
                If lblDispArray(i).Visible = True Then
                    lblDispArray(i).Visible = False
                    btnNotDisp.Text = "表示"
                Else
                    lblDispArray(i).Visible = True
                    btnNotDisp.Text = "非表示"
                End If


            End If
        Next
    End Sub

    '画像ファイル　画像反映処理--------------------------------------------------
    Private Sub btnImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImage.Click

        ' RestoreDirectory makes the dialog restore the current directory on close, so relative
        ' paths used elsewhere do not shift.
        Dim ofd As New OpenFileDialog()
        ofd.FileName = String.Empty
        ofd.Filter = "画像ファイル(*.bmp;*.jpg;*.png;*.gif)|*.bmp;*.jpg;*.png;*.gif"
        ofd.FilterIndex = 1
        ofd.Title = "画像ファイルを選択してください"
        ofd.RestoreDirectory = True
        If ofd.ShowDialog() = DialogResult.OK Then
            txtImagePath.Text = ofd.FileName
            ' The logo gets the image only when it is highlighted; in every other case, including
            ' when nothing is selected, the owner picture receives it.
            If picLogo.BackColor = SystemColors.Highlight Then
                ' The old bitmap is disposed before replacing it because Bitmap.FromFile keeps the
                ' source file locked while the image lives. Tag keeps the path so that saving and
                ' btnNotImage_Click can use it.
                If picLogo.Image IsNot Nothing Then picLogo.Image.Dispose()
                picLogo.Image = CType(Bitmap.FromFile(txtImagePath.Text), Bitmap)
                picLogo.Tag = txtImagePath.Text
            Else
                If picOwner.Image IsNot Nothing Then picOwner.Image.Dispose()
                picOwner.Image = CType(Bitmap.FromFile(txtImagePath.Text), Bitmap)
                picOwner.Tag = txtImagePath.Text
            End If
        End If

    End Sub

    'ツリーノードをクリック------------------------------------------------------
    Private Sub treeTemplate_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeTemplate.AfterSelect

        ' While edits are unsaved, selecting a node loads nothing. This is what keeps a "No"
        ' answer in treeTemplate_Click from being overwritten when btnInitDisp_Click then selects
        ' a node.
        If bolModifyFlag = True Then
            Exit Sub
        End If
        If e.Node.Tag <> String.Empty Then
            Dim strFolder As String = Path.GetDirectoryName(e.Node.Tag)
            ' The template CSV sits beside the node's file and is named after the file name's
            ' first two characters: a Tag of C:\tpl\A1_card.png gives C:\tpl\A1.csv.
            Dim strFile As String = "\" & Path.GetFileNameWithoutExtension(e.Node.Tag).Substring(0, 2) & ".csv"
            subReadTemplateCsvData(strFolder & strFile)
        End If

    End Sub

    Private Sub treeTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeTemplate.Click

        ' A Tag of 0 asks before discarding unsaved edits, and answering No leaves everything
        ' unchanged. btnDispSet_Click sets Tag to 1 to skip the question.
        If treeTemplate.Tag = 0 Then
            If bolModifyFlag = True Then
                Dim dr As DialogResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認メッセージ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If dr = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                bolModifyFlag = False
            End If

        End If

        ' Clears the modified flag and every highlight, so no element stays selected for the arrow
        ' or hide buttons, and hides the flow panel.
        bolModifyFlag = False
        picPreview.BackColor = Color.Transparent
        picLogo.BackColor = Color.Transparent
        picOwner.BackColor = Color.Transparent
        pnlQrCode.BackColor = Color.Transparent
        bcCommon.BackGroundColor = Color.Transparent
        For i As Integer = 0 To lblDispArray.Length - 1
            lblDispArray(i).BackColor = Color.Transparent
        Next
        FlowLayoutPanel1.Visible = False

    End Sub
    '非表示　画像ファイル--------------------------------------------------------
    Private Sub btnNotImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotImage.Click

        ' The path box is cleared on hide and refilled from the picture's Tag on show, so it
        ' always shows the path of a visible image. As in btnImage_Click, the owner picture is
        ' used unless the logo is highlighted.
        txtImagePath.Text = String.Empty
        If picLogo.BackColor = SystemColors.Highlight Then
            If picLogo.Visible = True Then
                btnNotImage.Text = "表示"
                picLogo.Visible = False
            Else
                btnNotImage.Text = "非表示"
                txtImagePath.Text = picLogo.Tag
                picLogo.Visible = True
            End If
        Else
            If picOwner.Visible = True Then
                btnNotImage.Text = "表示"
                picOwner.Visible = False
            Else
                btnNotImage.Text = "非表示"
                txtImagePath.Text = picOwner.Tag
                picOwner.Visible = True
            End If
        End If

    End Sub

    '非表示　ＱＲコード----------------------------------------------------------

    Private Sub btnNotQr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotQr.Click

        ' Acts on the QR panel whether or not it is highlighted; the caption names the action the
        ' next click will take.
        If pnlQrCode.Visible = True Then
            btnNotQr.Text = "表示"
            pnlQrCode.Visible = False
        Else
            btnNotQr.Text = "非表示"
            pnlQrCode.Visible = True
        End If

    End Sub

    Private Sub btnInitDisp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInitDisp.Click
        ' Tag 0 routes through the confirmation in treeTemplate_Click. If the user answers No the
        ' flag stays set, so the node selection below triggers no load in
        ' treeTemplate_AfterSelect.
        treeTemplate.Tag = 0
        treeTemplate_Click(treeTemplate, New EventArgs)
        ' Selects the first child of the first root node; with the flag cleared,
        ' treeTemplate_AfterSelect loads that node's CSV.
        treeTemplate.SelectedNode = treeTemplate.Nodes(0).Nodes(0)
        treeTemplate.Nodes(0).EnsureVisible()
        treeTemplate.Focus()
    End Sub

    ''' <summary>
    ''' Reads a layout CSV into lvSearchItem as a staging table, then applies each row to the
    ''' control named in its first field. Rows whose name is unknown, or not one of the handled
    ''' cases, are ignored.
    ''' </summary>
    Private Sub subReadTemplateCsvData(ByVal strFilePath As String)

        ' Shift-JIS and quote handling match what btnSaveFile_Click writes, so quoted texts and
        ' paths with commas or doubled quotes come back as one field.
        Dim reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilePath, System.Text.Encoding.GetEncoding("shift_jis"))
        Try
            reader.TextFieldType = FileIO.FieldType.Delimited
            reader.Delimiters = New String() {","}
            reader.HasFieldsEnclosedInQuotes = True
            reader.TrimWhiteSpace = False

            lvSearchItem.Items.Clear()
            With lvSearchItem
                .View = View.Details
                .Columns.Clear()

                ' The twenty columns exist only so the staged rows can be displayed; each
                ' ListViewItem keeps every field that the line holds.
                For i As Integer = 1 To 20
                    .Columns.Add(i.ToString(), 50, HorizontalAlignment.Left)
                Next
            End With

            Do Until reader.EndOfData = True
                Dim str() As String = reader.ReadFields
                Dim itm As New ListViewItem(str)
                lvSearchItem.Items.Add(itm)
            Loop

            Dim hCtrl As System.Windows.Forms.Control
            Dim hItm As System.Windows.Forms.Control
            Dim strKey As String
            ' Column layout per row: 0 name, 1 Visible, then kind-specific fields as read below.
            ' Booleans are the "True"/"False" strings produced by ToString on save.
            For i As Integer = 0 To lvSearchItem.Items.Count - 1
                strKey = lvSearchItem.Items(i).SubItems(0).Text
                ' FindControl searches nested containers too, so a name matches wherever the
                ' control sits in the form.
                hCtrl = FindControl(Me, strKey)

                Select Case strKey
                    Case "picPreview", "picLogo", "picOwner"
                        If Not hCtrl Is Nothing Then
                            ' Picture row: 2 image path (kept in Tag), 3 Top, 4 Left, 5 Width, 6
                            ' BackColor name. The preview picture keeps its position and size and
                            ' only takes visibility, path and colour.
                            CType(hCtrl, PictureBox).Visible = CType(lvSearchItem.Items(i).SubItems(1).Text, Boolean)
                            CType(hCtrl, PictureBox).Tag = lvSearchItem.Items(i).SubItems(2).Text
                            If strKey <> "picPreview" Then
                                CType(hCtrl, PictureBox).Top = CType(lvSearchItem.Items(i).SubItems(3).Text, Integer)
                                CType(hCtrl, PictureBox).Left = CType(lvSearchItem.Items(i).SubItems(4).Text, Integer)
                                CType(hCtrl, PictureBox).Width = CType(lvSearchItem.Items(i).SubItems(5).Text, Integer)
                            End If
                            ' Saved files always hold "Transparent" here, so loading also clears
                            ' any highlight on the pictures.
                            CType(hCtrl, PictureBox).BackColor = Color.FromName(lvSearchItem.Items(i).SubItems(6).Text)
                            ' An empty path removes the image. A path that no longer exists only
                            ' warns and leaves the current image in place, while the Tag still
                            ' holds the missing path.
                            If CType(hCtrl, PictureBox).Tag = "" Then
                                CType(hCtrl, PictureBox).Image = Nothing
                            Else
                                If (File.Exists(CType(hCtrl, PictureBox).Tag)) Then
                                    If CType(hCtrl, PictureBox).Image IsNot Nothing Then CType(hCtrl, PictureBox).Image.Dispose()
                                    CType(hCtrl, PictureBox).Image = CType(Bitmap.FromFile(CType(hCtrl, PictureBox).Tag), Bitmap)
                                Else
                                    MessageBox.Show("※下記の画像ファイルが見つかりませんでした。" + vbCrLf + CType(hCtrl, PictureBox).Tag, "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            End If
                        End If

                    ' QR row: 2 encoded text, 3 Top, 4 Left, 5 Width, 6 bar colour name, 7 name of
                    ' the radio button to check.
                    Case "pnlQrCode"
                        If Not hCtrl Is Nothing Then
                            CType(hCtrl, Panel).Visible = CType(lvSearchItem.Items(i).SubItems(1).Text, Boolean)
                            CType(hCtrl, Panel).Text = lvSearchItem.Items(i).SubItems(2).Text
                            CType(hCtrl, Panel).Top = CType(lvSearchItem.Items(i).SubItems(3).Text, Integer)
                            CType(hCtrl, Panel).Left = CType(lvSearchItem.Items(i).SubItems(4).Text, Integer)
                            CType(hCtrl, Panel).Width = CType(lvSearchItem.Items(i).SubItems(5).Text, Integer)
                            ' The panel's colour is forced to Transparent rather than read,
                            ' because field 6 holds the bar colour instead.
                            CType(hCtrl, Panel).BackColor = Color.Transparent

                            hItm = FindControl(Me, lvSearchItem.Items(i).SubItems(7).Text)
                            If Not hItm Is Nothing Then
                                CType(hItm, RadioButton).Checked = True
                            End If
                            ' The panel's Text carries the QR data; an empty value also clears the
                            ' panel's background image and the input box.
                            If CType(hCtrl, Panel).Text = "" Then
                                CType(hCtrl, Panel).BackgroundImage = Nothing
                                txtQrCode.Text = String.Empty
                            Else
                                txtQrCode.Text = CType(hCtrl, Panel).Text
                            End If

                            ' Transparent, or no colour at all, is never used as the bar colour;
                            ' black takes its place.
                            If Color.FromName(lvSearchItem.Items(i).SubItems(6).Text).A <> 0 Then
                                bcCommon.BarColor = Color.FromName(lvSearchItem.Items(i).SubItems(6).Text)
                            Else
                                bcCommon.BarColor = Color.Black
                            End If
                            ' The colour combo falls back to its first entry, then moves to the
                            ' entry whose key names the same colour as field 6; an unmatched name
                            ' keeps index 0.
                            cmbQrColor.SelectedIndex = 0
                            For ii As Integer = 0 To cmbQrColor.Items.Count - 1
                                If Color.FromName(CType(cmbQrColor.Items(ii), System.Collections.DictionaryEntry).Key) = Color.FromName(lvSearchItem.Items(i).SubItems(6).Text) Then
                                    cmbQrColor.SelectedIndex = ii
                                    Exit For
                                End If
                            Next
                            ' Re-runs the radio button's click handler so the chosen option takes
                            ' effect as if the user had clicked it.
                            rdoCommon_Click(CType(hItm, RadioButton), New EventArgs)

                        End If
                    ' Label row: 2 Text, 3 Tag, 4 font name, 5 size, 6 to 9 bold, italic,
                    ' underline and strikeout flags, 10 ForeColor, 11 BackColor, 12 Top, 13 Left,
                    ' 14 Width.
                    Case "Label1", "Label2", "Label3", "Label4", "Label5", "Label6", "Label7", "Label8", "Label9", "Label10", "Label11"
                        If Not hCtrl Is Nothing Then
                            CType(hCtrl, Label).Visible = CType(lvSearchItem.Items(i).SubItems(1).Text, Boolean)
                            CType(hCtrl, Label).Text = lvSearchItem.Items(i).SubItems(2).Text
                            CType(hCtrl, Label).Tag = lvSearchItem.Items(i).SubItems(3).Text
                            ' The style flags are combined with Or. "True", False, "True", False
                            ' gives Bold Or Underline. The match is case-sensitive, so only the
                            ' exact text "True" sets a flag.
                            Dim eStyle As New FontStyle()
                            If lvSearchItem.Items(i).SubItems(6).Text = "True" Then
                                eStyle = FontStyle.Bold
                            Else
                                eStyle = FontStyle.Regular
                            End If
                            If lvSearchItem.Items(i).SubItems(7).Text = "True" Then
                                eStyle = eStyle Or FontStyle.Italic
                            End If
                            If lvSearchItem.Items(i).SubItems(8).Text = "True" Then
                                eStyle = eStyle Or FontStyle.Underline
                            End If
                            If lvSearchItem.Items(i).SubItems(9).Text = "True" Then
                                eStyle = eStyle Or FontStyle.Strikeout
                            End If
                            CType(hCtrl, Label).Font = New Font(lvSearchItem.Items(i).SubItems(4).Text, CType(lvSearchItem.Items(i).SubItems(5).Text, Single), eStyle, GraphicsUnit.Point, CType(128, Byte))
                            CType(hCtrl, Label).ForeColor = Color.FromName(lvSearchItem.Items(i).SubItems(10).Text)
                            CType(hCtrl, Label).BackColor = Color.FromName(lvSearchItem.Items(i).SubItems(11).Text)
                            ' Position and width come after the font, so the label ends at the
                            ' stored Left and Width whatever size the new font implies.
                            CType(hCtrl, Label).Top = CType(lvSearchItem.Items(i).SubItems(12).Text, Integer)
                            CType(hCtrl, Label).Left = CType(lvSearchItem.Items(i).SubItems(13).Text, Integer)
                            CType(hCtrl, Label).Width = CType(lvSearchItem.Items(i).SubItems(14).Text, Integer)
                        End If
                End Select

            Next
        Finally
            ' The parser is closed even when a parse or conversion fails partway, so the CSV file
            ' is not left open; rows applied before the failure stay applied.
            reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search by Name. A container's children are searched before the container's own
    ''' name is checked, and the first match wins; it returns Nothing when no control matches.
    ''' </summary>
    Private Function FindControl(ByVal hParent As Control, ByVal stName As String) As Control

        For Each c As Control In hParent.Controls
            If c.HasChildren = True Then
                Dim hCtrl As Control = FindControl(c, stName)
                If Not hCtrl Is Nothing Then
                    Return hCtrl
                End If
            End If

            If c.Name = stName Then
                Return c
            End If
        Next

        Return Nothing
    End Function


    Private Sub btnOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click

        '呼び出し
        Dim dirTemplate As New DirectoryInfo(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder"))

        ' The folder is the executable's directory with the DataBaseCurFolder setting appended
        ' directly, so the setting has to supply its own leading separator.
        If Not Directory.Exists(dirTemplate.FullName) Then
            Directory.CreateDirectory(dirTemplate.FullName)
        End If

        ' The search takes in subfolders, so one CSV anywhere under the folder is enough to open
        ' the chooser.
        Dim cFiles() As System.IO.FileInfo = dirTemplate.GetFiles("*.csv", System.IO.SearchOption.AllDirectories)
        If cFiles.Length = 0 Then
            MessageBox.Show("保存ファイルが１件もありません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim dlg As New frmOpenTemplate()
        If dlg.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        ' The chosen entry's Key holds the file path passed to the reader. Unlike a tree
        ' selection, opening a file does not check bolModifyFlag.
        Me.subReadTemplateCsvData(CType(dlg.cmbFileName.Items(dlg.cmbFileName.SelectedIndex), DictionaryEntry).Key)

    End Sub

    ''' <summary>
    ''' Writes the current layout in the row format that subReadTemplateCsvData reads, overwriting
    ''' any file with the same name.
    ''' </summary>
    Private Sub btnSaveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveFile.Click

        Dim dlg As New frmSaveFile
        If dlg.ShowDialog() <> DialogResult.OK Then
            dlg.Dispose()
            Exit Sub
        End If
        ' The modified flag is cleared as soon as the dialog is confirmed, before anything is
        ' written; a failed write sets it again.
        bolModifyFlag = False

        ' The same directory rule as btnOpenFile_Click; because the file name is appended with no
        ' separator, the setting must also end with one.
        Dim strDirectory As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")
        Dim strFileName As String = dlg.txtFileName.Text & ".csv"
        dlg.Dispose()

        Dim strFilePath As String = strDirectory & strFileName
        If Not Directory.Exists(strDirectory) Then
            Directory.CreateDirectory(strDirectory)
        End If

        Dim writer As IO.StreamWriter = Nothing
        Try
            ' Append is False, so an existing file of that name is replaced, and Shift-JIS matches
            ' the reader's encoding.
            writer = New IO.StreamWriter(strFilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim strLine As String = String.Empty
            strLine = String.Empty
            ' Each field is added with a trailing comma and the last comma is removed after the
            ' row is built. Fields that may contain commas or quotes go through QuoteCsvField.
            strLine += picPreview.Name & ","
            strLine += picPreview.Visible.ToString() & ","
            strLine += QuoteCsvField(picPreview.Tag.ToString()) & ","
            strLine += picPreview.Top.ToString() & ","
            strLine += picPreview.Left.ToString() & ","
            strLine += picPreview.Width.ToString() & ","
            ' The colour is always written as Transparent, so a loaded layout never starts with an
            ' element highlighted.
            strLine += Color.Transparent.Name & ","
            strLine = strLine.Remove(strLine.Length - 1, 1)
            writer.WriteLine(strLine)

            strLine = String.Empty
            strLine += picLogo.Name & ","
            strLine += picLogo.Visible.ToString() & ","
            strLine += QuoteCsvField(picLogo.Tag.ToString()) & ","
            strLine += picLogo.Top.ToString() & ","
            strLine += picLogo.Left.ToString() & ","
            strLine += picLogo.Width.ToString() & ","
            strLine += Color.Transparent.Name & ","
            strLine = strLine.Remove(strLine.Length - 1, 1)
            writer.WriteLine(strLine)

            strLine = String.Empty
            strLine += picOwner.Name & ","
            strLine += picOwner.Visible.ToString() & ","
            strLine += QuoteCsvField(picOwner.Tag.ToString()) & ","
            strLine += picOwner.Top.ToString() & ","
            strLine += picOwner.Left.ToString() & ","
            strLine += picOwner.Width.ToString() & ","
            strLine += Color.Transparent.Name & ","
            strLine = strLine.Remove(strLine.Length - 1, 1)
            writer.WriteLine(strLine)

            strLine = String.Empty
            strLine += pnlQrCode.Name & ","
            strLine += pnlQrCode.Visible.ToString() & ","
            ' The QR data is taken from the input box rather than the panel, and field 6 stores
            ' the bar colour that the reader restores into bcCommon.
            strLine += QuoteCsvField(txtQrCode.Text.ToString()) & ","
            strLine += pnlQrCode.Top.ToString() & ","
            strLine += pnlQrCode.Left.ToString() & ","
            strLine += pnlQrCode.Width.ToString() & ","
            strLine += bcCommon.BarColor.Name & ","
            ' pnlQrSelect.Tag becomes field 7, which the reader looks up as the name of the radio
            ' button to check.
            strLine += pnlQrSelect.Tag + ","
            strLine = strLine.Remove(strLine.Length - 1, 1)
            writer.WriteLine(strLine)

            ' Label rows keep field order 0 to 14 as the reader expects: the four style flags are
            ' written as Boolean text, and BackColor is written as Transparent so no highlight is
            ' saved.
            For i As Integer = 0 To lblDispArray.Length - 1
                strLine = String.Empty
                strLine += lblDispArray(i).Name & ","
                strLine += lblDispArray(i).Visible.ToString() & ","
                strLine += QuoteCsvField(lblDispArray(i).Text) & ","
                strLine += QuoteCsvField(lblDispArray(i).Tag.ToString()) & ","
                strLine += lblDispArray(i).Font.Name.ToString() & ","
                strLine += lblDispArray(i).Font.Size.ToString() & ","
                strLine += lblDispArray(i).Font.Bold.ToString() & ","
                strLine += lblDispArray(i).Font.Italic.ToString() & ","
                strLine += lblDispArray(i).Font.Underline.ToString() & ","
                strLine += lblDispArray(i).Font.Strikeout.ToString() & ","
                strLine += lblDispArray(i).ForeColor.Name & ","
                strLine += Color.Transparent.Name & ","
                strLine += lblDispArray(i).Top.ToString() & ","
                strLine += lblDispArray(i).Left.ToString() & ","
                strLine += lblDispArray(i).Width.ToString() & ","
                strLine = strLine.Remove(strLine.Length - 1, 1)
                writer.WriteLine(strLine)
            Next

        Catch ex As Exception
            ' A file that could not be opened, or was not written whole, is not kept, and the
            ' layout stays unsaved.
            If writer IsNot Nothing Then
                ' The file is closed before deleting so the delete is not blocked by the open
                ' writer. When the writer was never created, no file exists to remove.
                writer.Close()
                File.Delete(strFilePath)
            End If
            bolModifyFlag = True
            MessageBox.Show("保存に失敗しました。" + vbCrLf + ex.Message, "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Also runs after the catch has closed the writer; closing a StreamWriter a second
            ' time does no harm.
            If writer IsNot Nothing Then writer.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Encloses a free-text field in quotes, doubling any quote in it, so that a comma in a text or
    ''' path does not split the field when subReadTemplateCsvData reads it back.
    ''' </summary>
    Private Function QuoteCsvField(ByVal strField As String) As String
        ' Example: C:\img,1.png becomes "C:\img,1.png", and a"b becomes "a""b", which
        ' TextFieldParser reads back as a"b.
        Return """" & strField.Replace("""", """""") & """"
    End Function


    ''' <summary>
    ''' Tag 1 makes treeTemplate_Click clear the flag and highlights without asking, even when there
    ''' are unsaved edits. Tag is set back to 0 so later clicks ask again.
    ''' </summary>
    Private Sub btnDispSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDispSet.Click
        treeTemplate.Tag = 1
        treeTemplate_Click(treeTemplate, New EventArgs)
        treeTemplate.Tag = 0
        ' Shows every label, both pictures and the QR panel, whatever their saved or toggled
        ' state, while the hide buttons' captions stay as they were.
        For i As Integer = 0 To lblDispArray.Length - 1
            lblDispArray(i).Visible = True
        Next
        picLogo.Visible = True
        picOwner.Visible = True
        pnlQrCode.Visible = True
    End Sub
End Class
