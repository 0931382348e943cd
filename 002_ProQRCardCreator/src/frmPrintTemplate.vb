' Builds a sheet of ten QR cards from CSV templates. A template chosen in the combo box is read
' into the hidden list view and applied to the on-screen preview controls. Each of the ten print
' slots is bound to a template path held in its Tag, and the slot labels carry their state in
' their colours, which the OK, Cancel, select and clear buttons change and the preview button
' checks. Printing opens a CnDraw form and reads each slot's CSV again through the same list view.
' It maps the rows onto that card's report objects, offset from the card's picPreview object, then
' writes a compressed .rsi file and opens it in the viewer. Both CSV readers use lvSearchItem as a
' shared row buffer, so each read replaces the rows of the one before.
Imports Alvovia.CnDraw
Imports Alvovia.CnDraw.[Object]

Public Class frmPrintTemplate

    ''' <summary>
    ''' The display labels that template rows fill, gathered so frm_Load can move them all into
    ''' picPreview in one loop.
    ''' </summary>
    Dim lblDispArray As Label()
    ''' <summary>
    ''' The ten print slots. A slot's state is read from its colours: white background with black
    ''' text is unselected, LemonChiffon with red text is selected with no template, and
    ''' LemonChiffon with blue text is selected with a template path in Tag.
    ''' </summary>
    Dim lblPrintArray As Label()

    ''' <summary>
    ''' One barcode drawer shared by pnlQrCode_Paint and the template reader, which sets its bar
    ''' colour before asking the panel to repaint.
    ''' </summary>
    Dim bcCommon As New DotNetBarcode

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Activated
        ' Repaints the whole form, including the QR panel, each time the form is activated.
        Call Me.Refresh()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Tag 0 blocks cmbFileName_SelectedValueChanged while the combo box is being bound,
        ' because setting DataSource raises that event before ValueMember is set.
        Me.Tag = 0
        lblDispArray = New Label() {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label11}
        lblPrintArray = New Label() {lblPrint1, lblPrint2, lblPrint3, lblPrint4, lblPrint5, lblPrint6, lblPrint7, lblPrint8, lblPrint9, lblPrint10}

        'QrCode
        bcCommon.Type = DotNetBarcode.Types.QRCode
        bcCommon.PrintCheckDigitChar = True
        bcCommon.BackGroundColor = Color.Transparent

        'コントロール位置をピクチャーに併せる
        picPreview.Controls.Add(picLogo)
        ' Adding a control to picPreview makes its Top and Left relative to picPreview, so
        ' picPreview's own offset is subtracted to keep it at the same place on screen. For
        ' example, picLogo at Top 120 on the form with picPreview at Top 100 ends at Top 20 inside
        ' it.
        picLogo.Top = picLogo.Top - picPreview.Top
        picLogo.Left = picLogo.Left - picPreview.Left
        picPreview.Controls.Add(picOwner)
        picOwner.Top = picOwner.Top - picPreview.Top
        picOwner.Left = picOwner.Left - picPreview.Left
        picPreview.Controls.Add(pnlQrCode)
        pnlQrCode.Top = pnlQrCode.Top - picPreview.Top
        pnlQrCode.Left = pnlQrCode.Left - picPreview.Left
        Dim i As Integer
        ' The same move for the display labels, which is why FindControl has to search nested
        ' controls to reach them.
        For i = 0 To lblDispArray.Length - 1
            picPreview.Controls.Add(lblDispArray(i))
            lblDispArray(i).Top = lblDispArray(i).Top - picPreview.Top
            lblDispArray(i).Left = lblDispArray(i).Left - picPreview.Left
        Next

        '----------------------------------------------------------------------------------------
        '保存ファイル検索
        '----------------------------------------------------------------------------------------
        Dim diDirectory As New IO.DirectoryInfo(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder"))
        Dim aryFiles() As IO.FileInfo = diDirectory.GetFiles("*.csv", IO.SearchOption.AllDirectories)

        Call cmbFileName.Items.Clear()

        '最新の保存ファイル
        Dim ayFileList As New ArrayList
        For Each aryFile As IO.FileInfo In aryFiles
            ' Key holds the full path and Value the name without extension. ValueMember and
            ' DisplayMember bind these, so the user sees names while SelectedValue yields the path
            ' that btnOK_Click stores.
            Call ayFileList.Add(New DictionaryEntry(aryFile.FullName, IO.Path.GetFileNameWithoutExtension(aryFile.Name)))
        Next

        cmbFileName.DropDownStyle = ComboBoxStyle.DropDownList
        cmbFileName.DataSource = ayFileList
        cmbFileName.ValueMember = "Key"
        cmbFileName.DisplayMember = "Value"
        ' Tag 1 enables template loading. Stepping to -1 and back to 0 forces a
        ' SelectedValueChanged, so the first file is read even when binding already left the index
        ' at 0.
        Me.Tag = 1
        cmbFileName.SelectedIndex = -1
        cmbFileName.SelectedIndex = 0

        ' Starts with all ten slots unselected and their Tags empty.
        Call btnAllClear.PerformClick()
        '----------------------------------------------------------------------------------------
        Me.ActiveControl = cmbFileName
    End Sub

    Private Sub Set_ComTextResetColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFileName.Leave, chkLineOk.Leave
        ' sender is late-bound here, and controls with TabStop False keep their own colour.
        If sender.TabStop = False Then Exit Sub
        sender.BackColor = Color.Empty
    End Sub

    Private Sub Set_ComTextSelectColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFileName.Enter, chkLineOk.Enter

        If sender.TabStop = False Then Exit Sub
        ' The same LemonChiffon that marks selected print slots.
        sender.BackColor = Color.LemonChiffon

        If TypeOf sender Is TextBox Then
            sender.SelectAll()
        End If

    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus forward and Shift+Enter moves it back.
        ' Escape always moves back. With Ctrl held, nothing happens.
        If e.KeyCode = Keys.Return Then
            If e.Control = False Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If


        ElseIf e.KeyCode = Keys.Escape Then
            If e.Control = False Then
                Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
            End If
        End If

    End Sub

    Private Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter and Escape handled so the key character goes no further once frm_KeyDown has
        ' moved focus.
        If e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True
        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Counts slots that are both selected and bound to a template. A slot left white or red
        ' keeps the count below ten and blocks printing.
        Dim count As Integer = 0

        For i As Integer = 0 To lblPrintArray.Length - 1
            If lblPrintArray(i).BackColor = Color.LemonChiffon And lblPrintArray(i).ForeColor = Color.Blue Then
                count = count + 1
            End If
        Next

        ' Ten is the length of lblPrintArray, so every slot must be bound.
        If count <> 10 Then
            MessageBox.Show("設定されていないカードがあります。印刷面を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf sendPrintCoreports() = False Then
            MessageBox.Show("印刷に失敗しました。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Setting DialogResult to Cancel closes the form when it is shown modally.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmbFileName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFileName.SelectedValueChanged
        ' Loads only after frm_Load has set Tag to 1 and while an item is selected, so the -1 step
        ' in frm_Load is ignored. Key is the full CSV path.
        If Me.Tag = 1 And cmbFileName.SelectedIndex >= 0 Then
            Call Me.subReadTemplateCsvData(DirectCast(cmbFileName.Items(cmbFileName.SelectedIndex), DictionaryEntry).Key)
        End If
    End Sub

    ''' <summary>
    ''' Reads a template CSV into lvSearchItem, then applies each row to the on-screen control named
    ''' in its first field. Rows whose name matches no Case, or no control on the form, are passed
    ''' over.
    ''' </summary>
    Private Sub subReadTemplateCsvData(ByVal strFilePath As String)

        Dim fields As String()

        Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
               strFilePath, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The parser is closed in Finally even when a row fails to parse or a value fails to
        ' convert.
        Try
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = False

            ' The list view is cleared and given 20 columns. Each CSV line becomes a ListViewItem
            ' whose Text is field 0, so SubItems(n) is field n of that line.
            lvSearchItem.Items.Clear()
            With lvSearchItem
                .View = View.Details
                .Columns.Clear()
                For C As Integer = 1 To 20
                    .Columns.Add(C.ToString, 50, HorizontalAlignment.Left)
                Next
            End With
            ' A malformed line is not caught here, so reading stops at that line and the exception
            ' leaves this method after the parser closes.
            Do Until MyReader.EndOfData
                fields = MyReader.ReadFields()
                Dim currentRow As New System.Windows.Forms.ListViewItem(fields)
                lvSearchItem.Items.Add(currentRow)
            Loop

            Dim MyCnControl As Control
            For iRow As Integer = 0 To lvSearchItem.Items.Count - 1
                Dim strItem As String = lvSearchItem.Items(iRow).SubItems(0).Text ''画面項目ID
                ' Looks up the control by name, searching inside picPreview as well.
                MyCnControl = FindControl(Me, strItem)

                Select Case strItem
                    ' Picture row layout: 1 is Visible as "True" or "False", 2 is the image path,
                    ' 3 is Top, 4 is Left, 5 is Width and 6 is the background colour name. The
                    ' strings are converted by late binding, so a non-numeric position raises an
                    ' exception.
                    Case "picPreview", "picLogo", "picOwner"
                        If MyCnControl Is Nothing Then Continue For

                        DirectCast(MyCnControl, PictureBox).Visible = lvSearchItem.Items(iRow).SubItems(1).Text ''Visible
                        DirectCast(MyCnControl, PictureBox).Tag = lvSearchItem.Items(iRow).SubItems(2).Text ''Filename

                        ' picPreview keeps its designer position and size. Only the pictures
                        ' inside it are moved, in coordinates relative to it.
                        If Not strItem = "picPreview" Then
                            DirectCast(MyCnControl, PictureBox).Top = lvSearchItem.Items(iRow).SubItems(3).Text ''Top
                            DirectCast(MyCnControl, PictureBox).Left = lvSearchItem.Items(iRow).SubItems(4).Text ''Left
                            DirectCast(MyCnControl, PictureBox).Width = lvSearchItem.Items(iRow).SubItems(5).Text ''Width
                        End If
                        ' Color.FromName gives a colour with all channels zero for a name it does
                        ' not know.
                        DirectCast(MyCnControl, PictureBox).BackColor = Color.FromName(lvSearchItem.Items(iRow).SubItems(6).Text) '' Back Color 

                        ' The path is kept in Tag, and an empty path clears the image. When the
                        ' file is missing, the message is shown and the previous image stays.
                        If DirectCast(MyCnControl, PictureBox).Tag = "" Then
                            DirectCast(MyCnControl, PictureBox).Image = Nothing
                        Else
                            If IO.File.Exists(DirectCast(MyCnControl, PictureBox).Tag) Then
                                ' The image file stays locked for as long as this Bitmap is in
                                ' use, so the one it replaces is released first.
                                If DirectCast(MyCnControl, PictureBox).Image IsNot Nothing Then DirectCast(MyCnControl, PictureBox).Image.Dispose()
                                DirectCast(MyCnControl, PictureBox).Image = DirectCast(Drawing.Bitmap.FromFile(DirectCast(MyCnControl, PictureBox).Tag), Drawing.Bitmap)
                            Else
                                MessageBox.Show("※下記の画像ファイルが見つかりませんでした。" + vbCrLf + DirectCast(MyCnControl, PictureBox).Tag, "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If

                    ' QR row layout: 1 is Visible, 2 is the QR text, 3 is Top, 4 is Left, 5 is
                    ' Width, 6 is the bar colour name and 7 is the name of a RadioButton to check.
                    Case "pnlQrCode"
                        If MyCnControl IsNot Nothing Then
                            DirectCast(MyCnControl, Panel).Visible = lvSearchItem.Items(iRow).SubItems(1).Text ''Visible
                            DirectCast(MyCnControl, Panel).Text = lvSearchItem.Items(iRow).SubItems(2).Text ''Text
                            DirectCast(MyCnControl, Panel).Top = lvSearchItem.Items(iRow).SubItems(3).Text ''Top
                            DirectCast(MyCnControl, Panel).Left = lvSearchItem.Items(iRow).SubItems(4).Text ''Left
                            DirectCast(MyCnControl, Panel).Width = lvSearchItem.Items(iRow).SubItems(5).Text ''Width

                            ' The panel background is forced transparent whatever the CSV says, so
                            ' the card picture shows through behind the bars.
                            DirectCast(MyCnControl, Panel).BackColor = Color.Transparent

                            Dim cnRadio As Control = FindControl(Me, lvSearchItem.Items(iRow).SubItems(7).Text) ''QrCodeTextRadioセット
                            ' When no control has that name, the radio buttons stay as they were.
                            ' A control that is found but is not a RadioButton fails the cast.
                            If cnRadio IsNot Nothing Then DirectCast(cnRadio, RadioButton).Checked = True

                            If DirectCast(MyCnControl, Panel).Text = "" Then
                                DirectCast(MyCnControl, Panel).BackgroundImage = Nothing
                                ' pnlQrCode_Paint draws txtQrCode.Text, so the panel's Text
                                ' reaches the preview only through this text box.
                                txtQrCode.Text = String.Empty
                            Else
                                txtQrCode.Text = DirectCast(MyCnControl, Panel).Text
                            End If

                            ' Unknown names and "Transparent" both have A equal to zero and fall
                            ' back to black. For example, "Red" gives red bars and a misspelt name
                            ' gives black.
                            If Color.FromName(lvSearchItem.Items(iRow).SubItems(6).Text).A <> 0 Then
                                bcCommon.BarColor = Color.FromName(lvSearchItem.Items(iRow).SubItems(6).Text)
                            Else
                                bcCommon.BarColor = Color.Black
                            End If

                            ' Repaints at once so the new text and bar colour appear.
                            pnlQrCode.Refresh()
                        End If

                    ' Label row layout: 1 is Visible, 2 is Text, 3 is Tag, 4 is the font name, 5
                    ' is the size in points, 6 to 9 are Bold, Italic, Underline and Strikeout as
                    ' "True", 10 is the text colour, 11 is the background colour, 12 is Top, 13 is
                    ' Left and 14 is Width.
                    Case _
                        "Label1", "Label2", "Label3", "Label4", "Label5", _
                        "Label6", "Label7", "Label8", "Label9", "Label10", "Label11"
                        If MyCnControl IsNot Nothing Then
                            DirectCast(MyCnControl, Label).Visible = lvSearchItem.Items(iRow).SubItems(1).Text ' Visible
                            DirectCast(MyCnControl, Label).Text = lvSearchItem.Items(iRow).SubItems(2).Text ' Text
                            DirectCast(MyCnControl, Label).Tag = lvSearchItem.Items(iRow).SubItems(3).Text '' Tag  

                            Dim eStyle As Drawing.FontStyle = Nothing
                            ' The style is built from the flags. For example, "True" in fields 6
                            ' and 8 gives Bold Or Underline, and no "True" at all gives Regular.
                            If lvSearchItem.Items(iRow).SubItems(6).Text = "True" Then
                                eStyle = FontStyle.Bold
                            Else
                                eStyle = FontStyle.Regular
                            End If
                            If lvSearchItem.Items(iRow).SubItems(7).Text = "True" Then
                                eStyle = eStyle Or FontStyle.Italic
                            End If
                            If lvSearchItem.Items(iRow).SubItems(8).Text = "True" Then
                                eStyle = eStyle Or FontStyle.Underline
                            End If
                            If lvSearchItem.Items(iRow).SubItems(9).Text = "True" Then
                                eStyle = eStyle Or FontStyle.Strikeout
                            End If

                            ' Field 5 is converted with CSng, so "10.5" gives a 10.5 point font.
                            DirectCast(MyCnControl, Label).Font = New Font(lvSearchItem.Items(iRow).SubItems(4).Text, CSng(lvSearchItem.Items(iRow).SubItems(5).Text), eStyle, GraphicsUnit.Point, CType(128, Byte))

                            DirectCast(MyCnControl, Label).ForeColor = Color.FromName(lvSearchItem.Items(iRow).SubItems(10).Text) ''Color 
                            DirectCast(MyCnControl, Label).BackColor = Color.FromName(lvSearchItem.Items(iRow).SubItems(11).Text) ''BackColor 
                            DirectCast(MyCnControl, Label).Top = lvSearchItem.Items(iRow).SubItems(12).Text '' Top 
                            DirectCast(MyCnControl, Label).Left = lvSearchItem.Items(iRow).SubItems(13).Text '' Left 
                            DirectCast(MyCnControl, Label).Width = lvSearchItem.Items(iRow).SubItems(14).Text '' Width 
                        End If


                End Select

            Next
        Finally
            MyReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Searches hParent's control tree depth first for a control named stName and returns the first
    ''' match, or Nothing when there is none. A child's descendants are searched before the child's
    ''' own name is compared, so a nested control with the same name wins over its container.
    ''' </summary>
    Private Function FindControl(ByVal hParent As Control, ByVal stName As String) As Control
        For Each hControl As Control In hParent.Controls
            If hControl.HasChildren Then
                Dim pControl As Control = FindControl(hControl, stName)
                If pControl IsNot Nothing Then Return pControl
            End If
            If hControl.Name = stName Then Return hControl
        Next hControl
        Return Nothing
    End Function

    ''' <summary>
    ''' Toggles a slot between unselected and selected. Selecting shows red when Tag is empty, or
    ''' blue with the template name as tooltip when a path is already bound. Deselecting keeps Tag,
    ''' so a second click restores the blue state.
    ''' </summary>
    Private Sub CommonlblPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    lblPrint1.Click, lblPrint2.Click, lblPrint3.Click, lblPrint4.Click, lblPrint5.Click, _
    lblPrint6.Click, lblPrint7.Click, lblPrint8.Click, lblPrint9.Click, lblPrint10.Click

        If CType(sender.BackColor, Color) <> Color.LemonChiffon Then
            sender.BackColor = Color.LemonChiffon
            sender.BorderStyle = BorderStyle.Fixed3D
            If sender.Tag = "" Then
                sender.ForeColor = Color.Red
                ToolTip1.SetToolTip(sender, "印刷カードを選択してください。")
            Else
                sender.ForeColor = Color.Blue
                ToolTip1.SetToolTip(sender, System.IO.Path.GetFileNameWithoutExtension(sender.Tag))
            End If
        Else
            sender.BackColor = Color.White
            sender.BorderStyle = BorderStyle.FixedSingle
            sender.ForeColor = Color.Black
            ToolTip1.SetToolTip(sender, "印刷面を選択してください。")
        End If

    End Sub

    ''' <summary>
    ''' Selects all ten slots and marks each red even if it holds a path. Tag is not cleared, so a
    ''' following btnOK_Click binds the current template to every slot and replaces any earlier
    ''' ones.
    ''' </summary>
    Private Sub btnAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSelect.Click
        For i As Integer = 0 To lblPrintArray.Length - 1
            lblPrintArray(i).BackColor = Color.LemonChiffon
            lblPrintArray(i).BorderStyle = BorderStyle.Fixed3D
            lblPrintArray(i).ForeColor = Color.Red
            ToolTip1.SetToolTip(lblPrintArray(i), "印刷カードを選択してください。")
        Next

    End Sub

    ''' <summary>
    ''' Unselects every slot and clears every bound path, which is the state btnPreview_Click
    ''' refuses to print.
    ''' </summary>
    Private Sub btnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllClear.Click
        For i As Integer = 0 To lblPrintArray.Length - 1
            lblPrintArray(i).BackColor = Color.White
            lblPrintArray(i).BorderStyle = BorderStyle.FixedSingle
            lblPrintArray(i).Tag = ""
            lblPrintArray(i).ForeColor = Color.Black
            ToolTip1.SetToolTip(lblPrintArray(i), "印刷面を選択してください。")
        Next

    End Sub

    ''' <summary>
    ''' Binds the combo box's selected template path to each selected red slot and turns it blue.
    ''' Selected blue slots keep the path they already have but still count as selected, and the
    ''' warning shows only when no slot is selected.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim chkBln As Boolean = False
        For i As Integer = 0 To lblPrintArray.Length - 1
            If lblPrintArray(i).BackColor = Color.LemonChiffon Then
                If lblPrintArray(i).ForeColor = Color.Red Then
                    lblPrintArray(i).Tag = cmbFileName.SelectedValue
                    lblPrintArray(i).ForeColor = Color.Blue
                    ToolTip1.SetToolTip(lblPrintArray(i), System.IO.Path.GetFileNameWithoutExtension(cmbFileName.SelectedValue))
                End If
                chkBln = True
            End If
        Next
        If chkBln = False Then MessageBox.Show("印刷面を選択してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Unbinds every selected slot, leaving it selected but red, and warns when no slot is
    ''' selected.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim chkBln As Boolean = False
        For i As Integer = 0 To lblPrintArray.Length - 1
            If lblPrintArray(i).BackColor = Color.LemonChiffon Then
                lblPrintArray(i).Tag = ""
                lblPrintArray(i).ForeColor = Color.Red
                ToolTip1.SetToolTip(lblPrintArray(i), "")
                chkBln = True
            End If
        Next
        If chkBln = False Then MessageBox.Show("印刷面を選択してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Writes all ten cards into one compressed .rsi file under PreviewFiles and then opens it in
    ''' the viewer. Returns True only when PrintOut completed. Any exception returns False, and
    ''' btnPreview_Click tells the user. The file name changes by the minute, so two runs in the
    ''' same minute use the same name.
    ''' </summary>
    Private Function sendPrintCoreports() As Boolean
        Try
            Dim strAppPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            ' The yyyyMMdd_HHmm pattern gives "Card_", eight date digits, an underscore, four time
            ' digits and the .rsi extension.
            Dim strRsiFile As String = "Card_" & Now.ToString("yyyyMMdd_HHmm") & ".rsi"
            ' The layout file opened from FormPath. It has to contain the per-card objects that
            ' Set_ReadPrintCsvData looks up by name.
            Dim strRseFormFile As String = "フォーム縦.rse"

            Dim _cnCoreport As Alvovia.CnDraw.CnDraw = Nothing
            ' The job writes an Rsi file named strRsiFile. Compress is set on its document before
            ' the job is started.
            Dim CnStreamOutJob As New CnFileOutJob(Alvovia.CnDraw.Constants.ConFileType.Rsi, strRsiFile)
            Dim Rsi As Document.CnBinaryDocument = CnStreamOutJob.Document
            Rsi.Compress = True
            Dim blnPreview As Boolean = False

            Dim strFromFolder As String = strAppPath & "\Coreports\"
            Dim strToFolder As String = strAppPath & "\PreviewFiles\"
            ' Creates PreviewFiles on first use so the output file has somewhere to go.
            If Not System.IO.Directory.Exists(strToFolder) Then System.IO.Directory.CreateDirectory(strToFolder)

            Try
                _cnCoreport = New Alvovia.CnDraw.CnDraw
                Call _cnCoreport.Initialize()
                ' Forms are opened from FormPath and documents written to DocumentPath, so the
                ' viewer path below is strToFolder plus the file name.
                _cnCoreport.FormPath = strFromFolder
                _cnCoreport.DocumentPath = strToFolder

                Dim fmCoreport As CnForm = _cnCoreport.OpenForm(strRseFormFile)
                Try
                    Call _cnCoreport.StartJob(CnStreamOutJob)
                    ' ActiveJobs(0) is the job just started, and it is sized to the opened form.
                    _cnCoreport.ActiveJobs(0).CnPrinter.SetFormSize(fmCoreport)

                    ' Empties the Data layer before the cards are filled. A failure there returns
                    ' without printing, and both Finally blocks still end the job, close the form
                    ' and dispose the engine.
                    If Me.setLayersClear(fmCoreport) = False Then
                        Return False
                    End If

                    ' Card index i fills the objects suffixed with i from the template bound to
                    ' lblPrintArray(i).
                    For intCardCnt As Integer = 0 To lblPrintArray.Length - 1
                        Call Set_ReadPrintCsvData(intCardCnt, lblPrintArray(intCardCnt).Tag, fmCoreport)
                    Next
                    ' PrintOut writes the filled form into the job. blnPreview records success so
                    ' the viewer can be opened after cleanup.
                    fmCoreport.PrintOut()
                    blnPreview = True

                Catch ex As Exception
                    Return False
                Finally
                    ' EndJob and Close run on success and on failure alike, before Dispose in the
                    ' outer Finally.
                    Call _cnCoreport.EndJob()
                    Call fmCoreport.Close()
                End Try
            Catch ex As Exception
                Return False
            Finally
                _cnCoreport.Dispose()
            End Try

            ' The viewer is opened only after every Finally has run, so the job has already been
            ' ended when the file is shown.
            If blnPreview = True Then
                Call CommonUtil.Open_ReportsViewer(strAppPath, strToFolder & strRsiFile)
            End If
            Return blnPreview

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Clears every field on the form's Data layer and makes that layer print. Returns False when
    ''' either call throws.
    ''' </summary>
    Private Function setLayersClear(ByVal cnForm As CnForm) As Boolean
        Try
            cnForm.CnLayers("Data").ClearAllFields()
            cnForm.CnLayers("Data").VisibleAtPrint = True
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads one card's template CSV into lvSearchItem, replacing whatever rows it held, and copies
    ''' each row onto the report objects of card intCardCnt. Columns have the same meaning as in
    ''' subReadTemplateCsvData, and positions become offsets from that card's picPreview object. A
    ''' row is used only when a control with its name exists on the form, but only that control's
    ''' existence is checked.
    ''' </summary>
    Private Sub Set_ReadPrintCsvData(ByVal intCardCnt As Integer, ByVal strFilePath As String, ByVal cnForm As Alvovia.CnDraw.CnForm)

        Dim fields As String()

        ' Using closes the parser however the method exits.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
               strFilePath, System.Text.Encoding.GetEncoding("shift_jis"))

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            MyReader.HasFieldsEnclosedInQuotes = True
            MyReader.TrimWhiteSpace = False

            lvSearchItem.Items.Clear()
            With lvSearchItem
                .View = View.Details
                .Columns.Clear()
                For C As Integer = 1 To 20
                    .Columns.Add(C.ToString, 50, HorizontalAlignment.Left)
                Next
            End With
            Do Until MyReader.EndOfData
                ' A malformed line is skipped and reading goes on with the next one.
                Try
                    fields = MyReader.ReadFields()
                    Dim currentRow As New System.Windows.Forms.ListViewItem(fields)
                    lvSearchItem.Items.Add(currentRow)
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            Loop

            Dim MyCnControl As Control

            For iRow As Integer = 0 To lvSearchItem.Items.Count - 1
                Dim strItem As String = lvSearchItem.Items(iRow).SubItems(0).Text ''画面項目ID
                MyCnControl = FindControl(Me, strItem)
                ' The card number becomes a name suffix. For example, card 3 gives "picLogo3",
                ' "pnlQrCode3" and "Label5_3".
                Dim strRec As String = intCardCnt.ToString
                Select Case strItem
                    Case "picPreview", "picLogo", "picOwner"
                        If MyCnControl Is Nothing Then Continue For

                        Dim strCoreportsObjectName As String = strItem & strRec
                        ' Only the exact text "True" counts as visible; any other value hides the
                        ' object.
                        If lvSearchItem.Items(iRow).SubItems(1).Text = "True" Then
                            ''Visible=true
                            If System.IO.Path.GetFileNameWithoutExtension(lvSearchItem.Items(iRow).SubItems(2).Text) = "ロゴ" Or
                                    System.IO.Path.GetFileNameWithoutExtension(lvSearchItem.Items(iRow).SubItems(2).Text) = "自画像" Then
                                ' An image whose file name without extension is either of the two
                                ' fixed names is hidden rather than loaded.
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnImageField).Visible = False

                            Else

                                CType(cnForm.CnObjects(strCoreportsObjectName), CnImageField).LoadDataFile(lvSearchItem.Items(iRow).SubItems(2).Text) ''Filename
                                If Not strItem = "picPreview" Then
                                    ' Screen pixels are scaled by 20 and added to the card's
                                    ' origin. For example, Top 15 on a card whose picPreview
                                    ' StartY is 1000 gives 1300.
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnImageField).StartY = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartY + (lvSearchItem.Items(iRow).SubItems(3).Text * 20) ''Top
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnImageField).StartX = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartX + (lvSearchItem.Items(iRow).SubItems(4).Text * 20) ''Left
                                Else
                                    ' The card's picPreview image is not moved. chkLineOk decides
                                    ' whether its border line is drawn.
                                    If chkLineOk.Checked = False Then
                                        CType(cnForm.CnObjects(strCoreportsObjectName), CnGraphic).LineStyle = Alvovia.CnDraw.Constants.ConLineStyle.ConLineStyleNone
                                    Else
                                        CType(cnForm.CnObjects(strCoreportsObjectName), CnGraphic).LineStyle = Alvovia.CnDraw.Constants.ConLineStyle.ConLineStyleSolid
                                    End If
                                End If
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnImage).Transparent = True

                            End If
                        Else
                            'Visible=false
                            CType(cnForm.CnObjects(strCoreportsObjectName), CnImageField).Visible = False
                        End If

                    Case "pnlQrCode"
                        If MyCnControl IsNot Nothing Then

                            Dim strCoreportsObjectName As String = strItem & strRec
                            If lvSearchItem.Items(iRow).SubItems(1).Text = "True" Then
                                ' The QR text is turned into bytes with the system's default
                                ' encoding. The Width in field 5 is not applied to the QR field.
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnQRField).Data = System.Text.Encoding.Default.GetBytes(lvSearchItem.Items(iRow).SubItems(2).Text) 'Text
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnQRField).StartY = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartY + (lvSearchItem.Items(iRow).SubItems(3).Text * 20) ''Top
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnQRField).StartX = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartX + (lvSearchItem.Items(iRow).SubItems(4).Text * 20) ''Left
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnQRField).Transparent = True ''色選択は透過にしてください！
                                ' An unknown colour name yields the all-zero colour here, with no
                                ' black fallback as on screen.
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnQRField).ForeColor = Color.FromName(lvSearchItem.Items(iRow).SubItems(6).Text) ''Color
                            Else
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnQRField).Visible = False

                            End If
                        End If


                    Case _
                        "Label1", "Label2", "Label3", "Label4", "Label5", _
                        "Label6", "Label7", "Label8", "Label9", "Label10", "Label11"
                        If MyCnControl IsNot Nothing Then
                            ' The underscore keeps names apart. Without it, Label1 on card 1 and
                            ' Label11 on card 0 would both be "Label11".
                            Dim strCoreportsObjectName As String = strItem & "_" & strRec

                            If lvSearchItem.Items(iRow).SubItems(1).Text = "True" Then
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Text = lvSearchItem.Items(iRow).SubItems(2).Text ' Text
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).ZenFontName = lvSearchItem.Items(iRow).SubItems(4).Text
                                ' Point size times 25.4 sets both ZenFontHeight and HanFontHeight.
                                ' For example, size 9 gives 228.6.
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).ZenFontHeight = lvSearchItem.Items(iRow).SubItems(5).Text * 25.4
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).HanFontName = lvSearchItem.Items(iRow).SubItems(4).Text
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).HanFontHeight = lvSearchItem.Items(iRow).SubItems(5).Text * 25.4
                                ' Bold and Italic take the "True" or "False" text through
                                ' late-bound conversion, while underline and strike-through are
                                ' set as 1 or 0.
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Bold = lvSearchItem.Items(iRow).SubItems(6).Text
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Italic = lvSearchItem.Items(iRow).SubItems(7).Text 'True Or False
                                If lvSearchItem.Items(iRow).SubItems(8).Text = "True" Then
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnText).UnderLine = 1
                                Else
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnText).UnderLine = 0
                                End If
                                If lvSearchItem.Items(iRow).SubItems(9).Text = "True" Then
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnText).DeleteLine = 1
                                Else
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnText).DeleteLine = 0
                                End If

                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).TextColor = Color.FromName(lvSearchItem.Items(iRow).SubItems(10).Text) ''Color
                                ' Label4's Top is scaled by 22 instead of 20. For example, Top 15
                                ' gives an offset of 330 rather than 300.
                                If strItem = "Label4" Then
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnText).StartY = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartY + (lvSearchItem.Items(iRow).SubItems(12).Text * 22) '' Top
                                Else
                                    CType(cnForm.CnObjects(strCoreportsObjectName), CnText).StartY = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartY + (lvSearchItem.Items(iRow).SubItems(12).Text * 20) '' Top
                                End If
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).StartX = CType(cnForm.CnObjects("picPreview" & strRec), CnImage).StartX + (lvSearchItem.Items(iRow).SubItems(13).Text * 20) '' Left
                                ' Width times 25.4. For example, 100 gives 2540. The background
                                ' colour in field 11 is not used, because the text is drawn
                                ' transparent.
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Width = lvSearchItem.Items(iRow).SubItems(14).Text * 25.4 '' Width
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Alignment = 0
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).VerticalAlignment = 1
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Transparent = True ''色選択は透過にしてください！
                            Else
                                CType(cnForm.CnObjects(strCoreportsObjectName), CnText).Visible = False
                            End If
                        End If

                End Select

            Next
        End Using

    End Sub

    ''' <summary>
    ''' Draws txtQrCode.Text as a QR code filling the panel, using bcCommon's bar colour on a
    ''' transparent background. It runs on every repaint, including the Refresh after a template
    ''' load.
    ''' </summary>
    Private Sub pnlQrCode_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlQrCode.Paint
        'QRコードのデータを描く
        bcCommon.WriteBar(txtQrCode.Text, 0, 0, (pnlQrCode.Size.Width), (pnlQrCode.Size.Height), e.Graphics)

    End Sub
End Class
