''' <summary>The layout designer (frmMenu): templates, selecting, editing, moving, images and QR code.</summary>
Public Class DesignerTests
    Inherits UiTest

    ''' <summary>
    ''' The three top nodes appear in this order and the first template is selected on opening.
    ''' Choosing another template loads its whole layout, checked here by preview size, label
    ''' colour, logo, QR position and e-mail mode.
    ''' </summary>
    <Fact>
    Public Sub TemplateTree_ShowsTheFoldersInOrder_OpensTheFirst_AndChoosingATemplateLoadsItsLayout()
        Dim f As New frmMenu()
        f.Show()
        Assert.Equal({"ビジネス", "パーソナル", "シルエット"}, f.treeTemplate.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal({"01_ブルー", "02_グレー"}, f.treeTemplate.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal("01_ブルー", f.treeTemplate.SelectedNode.Text)
        f.treeTemplate.SelectedNode = f.treeTemplate.Nodes(1).Nodes(0)
        Assert.Equal("01_ピンク", f.treeTemplate.SelectedNode.Text)
        Assert.Equal(New Size(455, 275), f.picPreview.Image.Size)
        Assert.Equal(Color.Red, f.Label1.ForeColor)
        Assert.False(f.picLogo.Visible)
        Assert.Equal(New Point(372, 182), f.pnlQrCode.Location)
        Assert.True(f.rdoEmail.Checked)
        Assert.Equal("taro@example.com", f.txtQrCode.Text)
    End Sub

    ''' <summary>
    ''' Pressing an item highlights it and puts its text, without the prefix, into txtDispTitle. The
    ''' label then shows txtLabelTitle followed by that text: "TEL:" and "03-1111-2222" give
    ''' "TEL:03-1111-2222".
    ''' </summary>
    <Fact>
    Public Sub PressingAnItem_SelectsIt_AndTextPrefixAndFontGoToIt()
        Dim f = OpenMenu()
        Press(f.Label8)
        Assert.Equal(SystemColors.Highlight, f.Label8.BackColor)
        Assert.Equal("03-0000-0000", f.txtDispTitle.Text)
        f.txtDispTitle.Text = "03-1111-2222"
        f.txtLabelTitle.Text = "TEL:"
        Assert.Equal("TEL:03-1111-2222", f.Label8.Text)

        ' Pressing another item returns the previous one to a Transparent background, and for
        ' Label1 the prefix box is read-only.
        Press(f.Label1)
        Assert.Equal(Color.Transparent, f.Label8.BackColor)
        Assert.True(f.txtLabelTitle.ReadOnly)
        Dim chosen As New Font(FontFamily.GenericSerif, 20)
        ' The step returns False while no dialog is up. It returns True once it has put the chosen
        ' font into the FontDialog and answered OK, and btnFontSet then applies that font to
        ' Label1.
        Steps(Function()
                  Dim dlg = Dialog()
                  If dlg Is Nothing Then Return False
                  CType(Field(dlg, "owner"), FontDialog).Font = chosen
                  dlg.DialogResult = DialogResult.OK
                  Return True
              End Function)
        f.btnFontSet.PerformClick()
        Assert.Equal(chosen, f.Label1.Font)
        ' txtFont shows the font name and point size joined by a comma.
        Assert.Equal(chosen.Name & ",20", f.txtFont.Text)
    End Sub

    <Fact>
    Public Sub ArrowsMoveBySelectedPitch_AndDraggingKeepsTheGrabPoint()
        Dim f = OpenMenu()
        Dim start = f.Label4.Location
        Press(f.Label4)
        ' With a pitch of 5, one Right and one Up move the item by (+5, -5), and txtDispX and
        ' txtDispY follow.
        f.txtPitch.Value = 5
        f.btnRight.PerformClick()
        f.btnUp.PerformClick()
        Assert.Equal(start + New Size(5, -5), f.Label4.Location)
        Assert.Equal({(start.X + 5).ToString(), (start.Y - 5).ToString()}, {f.txtDispX.Text, f.txtDispY.Text})

        ' The label is grabbed at (4, 4) and the cursor moves by (30, 12). The label moves by the
        ' same amount, so its offset from start is (5 + 30, -5 + 12) = (35, 7).
        Cursor.Position = f.Label4.PointToScreen(New Point(4, 4))
        Raise(f.Label4, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 4, 4, 0))
        Cursor.Position += New Size(30, 12)
        Raise(f.Label4, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 34, 16, 0))
        Assert.Equal(start + New Size(35, 7), f.Label4.Location)
    End Sub

    <Fact>
    Public Sub HideShow_AndShowAllItems()
        Dim f = OpenMenu()
        Press(f.Label2)
        ' btnNotDisp toggles the selected item's visibility, and its caption reads 表示 while the
        ' item is hidden.
        f.btnNotDisp.PerformClick()
        Assert.False(f.Label2.Visible)
        Assert.Equal("表示", f.btnNotDisp.Text)
        f.btnNotDisp.PerformClick()
        Assert.True(f.Label2.Visible)

        f.btnNotDisp.PerformClick()
        Press(f.pnlQrCode)
        f.btnNotQr.PerformClick()
        Assert.False(f.pnlQrCode.Visible)
        ' btnDispSet shows the hidden Label2 and QR panel together, and leaves the panel's
        ' background Transparent rather than the selection highlight.
        f.btnDispSet.PerformClick()
        Assert.True(f.Label2.Visible AndAlso f.pnlQrCode.Visible)
        Assert.Equal(Color.Transparent, f.pnlQrCode.BackColor)
    End Sub

    ''' <summary>
    ''' Each character is sent as a key press and kept only if the handler leaves Handled False. Of
    ''' "a,b&lt;c&gt;" only the letters survive.
    ''' </summary>
    <Fact>
    Public Sub TypedCharacterFilter_DropsCharactersThatBreakTheSavedFile()
        Dim f = OpenMenu()
        Dim kept = "a,b<c>".Where(Function(c)
                                      Dim e As New KeyPressEventArgs(c)
                                      Raise(f.txtDispTitle, "OnKeyPress", e)
                                      Return Not e.Handled
                                  End Function)
        Assert.Equal("abc", String.Concat(kept))
    End Sub

    <Fact>
    Public Sub LogoAndPortrait_ImportAndHideShow()
        Dim f = OpenMenu()
        Dim picture = IO.Path.Combine(AppDir, "ビジネス", "02_グレー.png")
        ' Pressing the logo shows the image panel. The path chosen in btnImage's file dialog is
        ' stored in picLogo.Tag and the picture is loaded.
        Press(f.picLogo)
        Assert.True(f.pnlDispImage.Visible)
        ' Mono's file dialog makes thumbnails of its first folder's pictures on a thread that waits
        ' for this one, and closing it meanwhile deadlocks: it starts in a folder with no pictures.
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", IO.Path.Combine(AppDir, "Data")})
        Steps(Function()
                  Dim dlg = Dialog()
                  If dlg Is Nothing Then Return False
                  Dim ofd = Field(dlg, "owner")
                  CType(Field(ofd, "fileNameComboBox"), ComboBox).Text = picture
                  CType(Field(ofd, "openSaveButton"), Button).PerformClick()
                  Return True
              End Function)
        f.btnImage.PerformClick()
        Assert.Equal(picture, f.picLogo.Tag)
        Assert.Equal(New Size(455, 275), f.picLogo.Image.Size)

        ' btnNotImage toggles the portrait like btnNotDisp does. txtImagePath holds only the file
        ' name, not the folder.
        Press(f.picOwner)
        f.btnNotImage.PerformClick()
        Assert.False(f.picOwner.Visible)
        f.btnNotImage.PerformClick()
        Assert.True(f.picOwner.Visible)
        Assert.Equal("自画像.png", f.txtImagePath.Text)
    End Sub

    <Fact>
    Public Sub QrCode_FromTextMailOrUrl_InTheChosenColour()
        Dim f = OpenMenu()
        Press(f.pnlQrCode)
        ' Pressing the QR panel marks it as selected by giving the barcode the highlight
        ' background.
        Assert.Equal(SystemColors.Highlight, CType(Field(f, "bcCommon"), DotNetBarcode).BackGroundColor)
        ' Text mode keeps what was typed. E-mail mode replaces it with the address and disables
        ' the box, and switching back to text restores the typed text.
        Raise(f.rdoText, "OnClick", EventArgs.Empty)
        f.txtQrCode.Text = "free text"
        Raise(f.rdoEmail, "OnClick", EventArgs.Empty)
        Assert.Equal("taro@example.com", f.txtQrCode.Text)
        Assert.False(f.txtQrCode.Enabled)
        Raise(f.rdoText, "OnClick", EventArgs.Empty)
        Assert.Equal("free text", f.txtQrCode.Text)

        ' The fifth colour entry must paint the code red: a row a third of the way down is scanned
        ' for a pixel equal to Color.Red.
        f.cmbQrColor.SelectedIndex = 4
        Dim shot As New Bitmap(f.pnlQrCode.Width, f.pnlQrCode.Height)
        f.pnlQrCode.DrawToBitmap(shot, New Rectangle(Point.Empty, shot.Size))
        Assert.Contains(Enumerable.Range(0, shot.Width).Select(Function(x) shot.GetPixel(x, shot.Height \ 3).ToArgb()), Function(c) c = Color.Red.ToArgb())
        f.btnNotQr.PerformClick()
        Assert.False(f.pnlQrCode.Visible)
        ' With its prefix cleared, the whole e-mail label is the address.
        Press(f.Label10)
        f.txtLabelTitle.Text = ""
        Raise(f.rdoEmail, "OnClick", EventArgs.Empty)
        Assert.Equal("taro@example.com", f.txtQrCode.Text)
    End Sub

    <Fact>
    Public Sub Reset_AsksBeforeDiscarding_ThenLoadsTheFirstTemplate()
        ' Answering No to the reset prompt keeps the one-pixel move. Answering Yes discards it and
        ' selects the first folder's first template, even though the third folder's template was
        ' chosen.
        Dim f = OpenMenu("01_グリーン")
        Dim moved = f.Label4.Location + New Size(1, 0)
        Press(f.Label4)
        f.btnRight.PerformClick()
        Steps(Function() Answer(DialogResult.No))
        f.btnInitDisp.PerformClick()
        Assert.Equal(moved, f.Label4.Location)

        f.treeTemplate.SelectedNode = f.treeTemplate.Nodes(2).Nodes(0)
        Steps(Function() Answer(DialogResult.Yes))
        f.btnInitDisp.PerformClick()
        ' One prompt is recorded per reset click, and the second is the discard warning.
        Assert.Equal(2, Messages.Count)
        Assert.Equal("処理中のデータが破棄されます。よろしいですか？", Messages(1))
        Assert.Same(f.treeTemplate.Nodes(0).Nodes(0), f.treeTemplate.SelectedNode)
        Assert.NotEqual(moved, f.Label4.Location)
    End Sub

    <Fact>
    Public Sub Closing_AsksWhenModified()
        Dim f = OpenMenu()
        ' Pressing an item is enough to count as a change, so closing prompts. No keeps the form
        ' shown, and Yes lets it close and dispose.
        Press(f.Label3)
        Steps(Function() Answer(DialogResult.No))
        f.Close()
        Assert.True(f.Visible)
        Steps(Function() Answer(DialogResult.Yes))
        f.Close()
        Assert.True(f.IsDisposed)
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Public Sub Menus_VersionHidesTheDesignerUntilClosed_AndExitCloses()
        Dim f = OpenMenu()
        ' The version item hides the designer until the About form's OK is pressed. The version
        ' text uses the first three parts of the assembly version.
        f.ToolStripMenuItem23.PerformClick()
        Dim about = Shown(Of frmAbout)()
        Assert.False(f.Visible)
        Assert.Equal("Ver-" & GetType(frmMenu).Assembly.GetName().Version.ToString(3), about.lblVersion.Text)
        about.btnOK.PerformClick()
        Assert.True(f.Visible)
        f.ToolStripMenuItem19.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Menus_ManualAndHomepage()
        Dim f = OpenMenu()
        Assert.True(IO.File.Exists(IO.Path.Combine(AppDir, "操作手順書.pdf")))
        ' Mono's Process.Start has no desktop opener for a document or a web page: it reports Win32Exception.
        For Each item In {f.ToolStripMenuItem21, f.ToolStripMenuItem22}
            Dim ex = Record.Exception(Sub() item.PerformClick())
            ' Any exception other than Win32Exception fails the test, with the exception's text as
            ' the failure message.
            Assert.True(ex Is Nothing OrElse TypeOf ex Is ComponentModel.Win32Exception, ex?.ToString())
        Next
    End Sub

End Class
