''' <summary>Saved layouts: save, open and delete, and the print setup that prints ten of them.</summary>
Public Class SavedLayoutTests
    Inherits UiTest

    <Fact>
    Public Sub NoSavedFile_OpenDeleteAndPrintSetupSaySo()
        Dim f = OpenMenu()
        ' Three steps run in order on the UI timer, each retrying on every tick until a message
        ' box is open, because each of the three buttons shows exactly one box before doing
        ' anything else.
        Steps(Function() Answer(DialogResult.OK), Function() Answer(DialogResult.OK), Function() Answer(DialogResult.OK))
        f.btnOpenFile.PerformClick()
        f.btnFileDelete.PerformClick()
        f.btnPrintSet.PerformClick()
        ' Repeat builds the expected sequence, so the three recorded texts must all be this same
        ' message, in click order.
        Assert.Equal(Enumerable.Repeat("保存ファイルが１件もありません。", 3), Messages)
    End Sub

    <Fact>
    Public Sub SaveOpenAndDelete_TheProgramOutlivesTheDialogOfARefusedName()
        Dim f = OpenMenu()
        ' Kept so that the check after reopening shows the position came from the file, since
        ' Label4 is moved down before the open.
        Dim saved = f.Label4.Location
        ' The first step clicks OK with the name still empty, the second answers the refusal, and
        ' the third leaves the dialog by Exit. While the dialog is not yet visible, the
        ' null-conditional gives Click Nothing, so that step returns False and retries.
        Steps(Function() Click(Shown(Of frmSaveFile)()?.btnOK),
              Function() Answer(DialogResult.OK),
              Function() Click(Shown(Of frmSaveFile)()?.btnExit))
        f.btnSaveFile.PerformClick()
        Assert.Equal("ファイル名を入力してください。", Messages.Single())
        ' The collector takes the dialog and its message box, as it would in a run.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' A pasted comma is kept in its field.
        Press(f.Label7)
        ' A CSV layout could split this value at its comma; the check on Label7 after reopening
        ' shows the whole text survives the round trip.
        f.txtDispTitle.Text = "1-1, Chiyoda"
        ' A valid name shows no message box, so a single step that fills in the name and clicks OK
        ' is enough here.
        Steps(Function()
                  Shown(Of frmSaveFile)().txtFileName.Text = "card1"
                  Return Click(Shown(Of frmSaveFile)().btnOK)
              End Function)
        f.btnSaveFile.PerformClick()
        ' The save writes the name plus a .csv extension into the Data folder under the program
        ' folder.
        Dim file = IO.Path.Combine(AppDir, "Data", "card1.csv")
        Assert.True(IO.File.Exists(file))

        ' Selecting Label4 and moving it one step down gives it a position that differs from the
        ' saved one.
        Press(f.Label4)
        f.btnDown.PerformClick()
        Dim listed As String = Nothing
        ' The combo text is read before OK is clicked, which shows the open dialog offers the file
        ' just saved.
        Steps(Function()
                  listed = Shown(Of frmOpenTemplate)()?.cmbFileName.Text
                  Return Click(Shown(Of frmOpenTemplate)()?.btnOK)
              End Function)
        f.btnOpenFile.PerformClick()
        Assert.Equal("card1", listed)
        Assert.Equal(saved, f.Label4.Location)
        Assert.Equal("(住所)1-1, Chiyoda", f.Label7.Text)

        Steps(Function() Click(Shown(Of frmDeleteTemplate)()?.btnOK), Function() Answer(DialogResult.Yes))
        f.btnFileDelete.PerformClick()
        ' Index 1, because index 0 holds the refusal from the empty name earlier in this test.
        Assert.Equal("保存ファイル「card1」を削除します。よろしいですか？", Messages(1))
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub Save_AFailedOpenOrWriteIsReported_LeavesNoFile_AndTheChangesStayUnsaved()
        Dim f = OpenMenu()
        Press(f.Label3)
        ' A name that names a folder that is not there, then an item whose field cannot be written.
        For Each name In {"2024/12", "card1"}
            If name = "card1" Then f.picLogo.Tag = Nothing
            Steps(Function()
                      Dim dlg = Shown(Of frmSaveFile)()
                      If dlg Is Nothing Then Return False
                      dlg.txtFileName.Text = name
                      Return Click(dlg.btnOK)
                  End Function,
                  Function() Answer(DialogResult.OK))
            f.btnSaveFile.PerformClick()
            ' Only the start of the failure message is fixed, so StartsWith is used.
            Assert.StartsWith("保存に失敗しました。", Messages.Last())
        Next
        ' Exactly one message per failed save, so neither attempt showed anything else.
        Assert.Equal(2, Messages.Count)
        ' All subfolders are searched too, so a partial file written under a created subfolder
        ' would also be caught.
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(AppDir, "Data"), "*.csv", IO.SearchOption.AllDirectories))
        Steps(Function() Answer(DialogResult.Yes))
        f.Close()
        ' The discard question on close shows that both failed saves left the changes marked as
        ' unsaved.
        Assert.Equal("処理中のデータが破棄されます。よろしいですか？", Messages(2))
    End Sub

    <Fact>
    Public Sub PrintSetup_AssignsPositions_RefusesPartSheets_AndPreviewOpensTheViewer()
        ' Copying a shipped template into Data gives the print setup a single saved file, which it
        ' lists by its name without extension.
        IO.File.Copy(IO.Path.Combine(AppDir, "ビジネス", "01.csv"), IO.Path.Combine(AppDir, "Data", "card.csv"))
        Dim f As New frmPrintTemplate()
        f.Show()
        Assert.Equal("card", f.cmbFileName.Text)
        Raise(f.cmbFileName, "OnEnter", EventArgs.Empty)
        Assert.Equal(Color.LemonChiffon, f.cmbFileName.BackColor)

        ' Clicking position 3 selects it; OK then assigns the listed file to it (blue text, Tag
        ' set to the file's value), and Cancel clears it again (red).
        Raise(f.lblPrint3, "OnClick", EventArgs.Empty)
        f.btnOK.PerformClick()
        Assert.Equal(Color.Blue, f.lblPrint3.ForeColor)
        Assert.Equal(f.cmbFileName.SelectedValue, f.lblPrint3.Tag)
        f.btnCancel.PerformClick()
        Assert.Equal(Color.Red, f.lblPrint3.ForeColor)
        Steps(Function() Answer(DialogResult.OK))
        f.btnPreview.PerformClick()
        ' The preview is refused while any of the ten positions has no file assigned.
        Assert.Equal("設定されていないカードがあります。印刷面を確認してください。", Messages.Single())

        f.btnAllSelect.PerformClick()
        f.btnOK.PerformClick()
        f.chkLineOk.Checked = True
        Dim folder = IO.Path.Combine(AppDir, "PreviewFiles")
        ' Clearing the folder first lets Single below find only the file written by this preview.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        ' The watcher starts before the click so that it is already scanning when the preview
        ' launches the viewer.
        Dim viewer = Task.Run(AddressOf StopViewerOnceStarted)
        f.btnPreview.PerformClick()
        Dim written = IO.Path.GetFileName(IO.Directory.GetFiles(folder, "Card_*.rsi").Single())
        Assert.Matches("Alvovia.CnViewer.exe /mc .*PreviewFiles.Card_\d{8}_\d{4}\.rsi", viewer.Result)
        ' The command line ends in a space because the NUL that ends /proc cmdline is turned into
        ' a space.
        Assert.EndsWith(written & " ", viewer.Result)

        f.btnAllClear.PerformClick()
        ' The first and last positions stand for all ten after the clear.
        Assert.All({f.lblPrint1, f.lblPrint10}, Sub(l) Assert.Equal(Color.White, l.BackColor))
        f.btnExit.PerformClick()
        Assert.Equal(DialogResult.Cancel, f.DialogResult)
    End Sub

    ''' <summary>Waits for the viewer that the preview starts (from this folder), lets it open the
    ''' document, then ends it by its id; returns its command line.</summary>
    Private Shared Function StopViewerOnceStarted() As String
        ' The full path in the program folder, so that only a viewer started from here matches.
        Dim exe = IO.Path.Combine(AppDir, "Alvovia.CnViewer.exe")
        ' At most 600 scans, 100 ms apart.
        For i = 1 To 600
            For Each procDir In IO.Directory.GetDirectories("/proc")
                Dim cmd = ""
                Try
                    ' /proc entries without a readable cmdline, or processes that have ended,
                    ' leave cmd empty and simply do not match.
                    cmd = IO.File.ReadAllText(procDir & "/cmdline").Replace(vbNullChar, " ")
                Catch ex As Exception
                End Try
                If cmd.Contains(exe) Then
                    Threading.Thread.Sleep(2000)
                    ' The /proc folder name is the process id.
                    Process.GetProcessById(CInt(IO.Path.GetFileName(procDir))).Kill()
                    Return cmd
                End If
            Next
            Threading.Thread.Sleep(100)
        Next
        ' An empty result means no viewer was seen, and the pattern check in the test then fails.
        Return ""
    End Function

End Class
