Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないようにしてください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集内容を保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷プレビューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.操作手順書MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.著作権者ホームページHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.バージョン情報AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlPropertyEdit = New System.Windows.Forms.Panel()
        Me.txtLabelTitle = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnNotDisp = New System.Windows.Forms.Button()
        Me.txtFont = New System.Windows.Forms.TextBox()
        Me.btnFontSet = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDispTitle = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPropertyTitle = New System.Windows.Forms.Label()
        Me.pnlQrSelect = New System.Windows.Forms.Panel()
        Me.cmbQrColor = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnNotQr = New System.Windows.Forms.Button()
        Me.txtQrCode = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rdoText = New System.Windows.Forms.RadioButton()
        Me.rdoUrl = New System.Windows.Forms.RadioButton()
        Me.rdoEmail = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlQrCode = New System.Windows.Forms.Panel()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnLeft = New System.Windows.Forms.Button()
        Me.btnRight = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDispX = New System.Windows.Forms.TextBox()
        Me.txtDispY = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPitch = New System.Windows.Forms.NumericUpDown()
        Me.pnlDispInit = New System.Windows.Forms.Panel()
        Me.txtDispW = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlDispImage = New System.Windows.Forms.Panel()
        Me.btnNotImage = New System.Windows.Forms.Button()
        Me.txtImagePath = New System.Windows.Forms.TextBox()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.pnlCommand = New System.Windows.Forms.Panel()
        Me.btnFileDelete = New System.Windows.Forms.Button()
        Me.btnPrintSet = New System.Windows.Forms.Button()
        Me.btnDispSet = New System.Windows.Forms.Button()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.btnSaveFile = New System.Windows.Forms.Button()
        Me.btnInitDisp = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.treeTemplate = New System.Windows.Forms.TreeView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.バージョン情報AToolStripMenuIte = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvSearchItem = New System.Windows.Forms.ListView()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picOwner = New System.Windows.Forms.PictureBox()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlPropertyEdit.SuspendLayout()
        Me.pnlQrSelect.SuspendLayout()
        CType(Me.txtPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDispInit.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlDispImage.SuspendLayout()
        Me.pnlCommand.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.編集内容を保存ToolStripMenuItem, Me.印刷プレビューToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '編集内容を保存ToolStripMenuItem
        '
        Me.編集内容を保存ToolStripMenuItem.Name = "編集内容を保存ToolStripMenuItem"
        Me.編集内容を保存ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.編集内容を保存ToolStripMenuItem.Text = "編集内容を保存(&S)"
        '
        '印刷プレビューToolStripMenuItem
        '
        Me.印刷プレビューToolStripMenuItem.Name = "印刷プレビューToolStripMenuItem"
        Me.印刷プレビューToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.印刷プレビューToolStripMenuItem.Text = "印刷プレビュー(&P)"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.終了ToolStripMenuItem.Text = "終了(&X)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.操作手順書MToolStripMenuItem, Me.著作権者ホームページHToolStripMenuItem, Me.ToolStripMenuItem1, Me.バージョン情報AToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        '操作手順書MToolStripMenuItem
        '
        Me.操作手順書MToolStripMenuItem.Name = "操作手順書MToolStripMenuItem"
        Me.操作手順書MToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.操作手順書MToolStripMenuItem.Text = "操作手順書(&M)"
        '
        '著作権者ホームページHToolStripMenuItem
        '
        Me.著作権者ホームページHToolStripMenuItem.Name = "著作権者ホームページHToolStripMenuItem"
        Me.著作権者ホームページHToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.著作権者ホームページHToolStripMenuItem.Text = "著作権者ホームページ(&H)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(212, 6)
        '
        'バージョン情報AToolStripMenuItem
        '
        Me.バージョン情報AToolStripMenuItem.Name = "バージョン情報AToolStripMenuItem"
        Me.バージョン情報AToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.バージョン情報AToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(332, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "会社名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(359, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(2, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Tag = "部署名・所属名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(523, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(2, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Tag = "役職名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(424, 203)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(2, 35)
        Me.Label4.TabIndex = 3
        Me.Label4.Tag = "氏名（漢字）"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(424, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(2, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = "氏名（ふりがな、ローマ字など）"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(317, 279)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(2, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Tag = "〒"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(404, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(2, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Tag = "(住所)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(404, 305)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(2, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Tag = "(TEL)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(540, 305)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(2, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Tag = "(FAX)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(404, 329)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(2, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Tag = "(E-Mail)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(404, 353)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Tag = "(URL)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPropertyEdit
        '
        Me.pnlPropertyEdit.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlPropertyEdit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPropertyEdit.Controls.Add(Me.txtLabelTitle)
        Me.pnlPropertyEdit.Controls.Add(Me.Label23)
        Me.pnlPropertyEdit.Controls.Add(Me.btnNotDisp)
        Me.pnlPropertyEdit.Controls.Add(Me.txtFont)
        Me.pnlPropertyEdit.Controls.Add(Me.btnFontSet)
        Me.pnlPropertyEdit.Controls.Add(Me.Label13)
        Me.pnlPropertyEdit.Controls.Add(Me.txtDispTitle)
        Me.pnlPropertyEdit.Controls.Add(Me.Label12)
        Me.pnlPropertyEdit.Controls.Add(Me.lblPropertyTitle)
        Me.pnlPropertyEdit.Location = New System.Drawing.Point(3, 3)
        Me.pnlPropertyEdit.Name = "pnlPropertyEdit"
        Me.pnlPropertyEdit.Size = New System.Drawing.Size(455, 110)
        Me.pnlPropertyEdit.TabIndex = 0
        '
        'txtLabelTitle
        '
        Me.txtLabelTitle.BackColor = System.Drawing.Color.White
        Me.txtLabelTitle.ForeColor = System.Drawing.Color.Black
        Me.txtLabelTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtLabelTitle.Location = New System.Drawing.Point(111, 29)
        Me.txtLabelTitle.Name = "txtLabelTitle"
        Me.txtLabelTitle.Size = New System.Drawing.Size(333, 22)
        Me.txtLabelTitle.TabIndex = 0
        Me.txtLabelTitle.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(21, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 15)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "項目名設定"
        '
        'btnNotDisp
        '
        Me.btnNotDisp.BackColor = System.Drawing.SystemColors.Control
        Me.btnNotDisp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotDisp.Location = New System.Drawing.Point(381, 80)
        Me.btnNotDisp.Name = "btnNotDisp"
        Me.btnNotDisp.Size = New System.Drawing.Size(63, 23)
        Me.btnNotDisp.TabIndex = 3
        Me.btnNotDisp.TabStop = False
        Me.btnNotDisp.Text = "非表示"
        Me.btnNotDisp.UseVisualStyleBackColor = False
        '
        'txtFont
        '
        Me.txtFont.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtFont.ForeColor = System.Drawing.Color.Black
        Me.txtFont.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtFont.Location = New System.Drawing.Point(111, 81)
        Me.txtFont.Name = "txtFont"
        Me.txtFont.ReadOnly = True
        Me.txtFont.Size = New System.Drawing.Size(198, 22)
        Me.txtFont.TabIndex = 5
        Me.txtFont.TabStop = False
        '
        'btnFontSet
        '
        Me.btnFontSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnFontSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFontSet.ForeColor = System.Drawing.Color.Black
        Me.btnFontSet.Image = My.Resources.Resources.FontHS
        Me.btnFontSet.Location = New System.Drawing.Point(313, 80)
        Me.btnFontSet.Name = "btnFontSet"
        Me.btnFontSet.Size = New System.Drawing.Size(64, 23)
        Me.btnFontSet.TabIndex = 2
        Me.btnFontSet.TabStop = False
        Me.btnFontSet.Text = "参照"
        Me.btnFontSet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFontSet.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(5, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 15)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "フォント設定"
        '
        'txtDispTitle
        '
        Me.txtDispTitle.BackColor = System.Drawing.Color.White
        Me.txtDispTitle.ForeColor = System.Drawing.Color.Black
        Me.txtDispTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDispTitle.Location = New System.Drawing.Point(111, 55)
        Me.txtDispTitle.Name = "txtDispTitle"
        Me.txtDispTitle.Size = New System.Drawing.Size(333, 22)
        Me.txtDispTitle.TabIndex = 1
        Me.txtDispTitle.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "テキスト設定"
        '
        'lblPropertyTitle
        '
        Me.lblPropertyTitle.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblPropertyTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPropertyTitle.ForeColor = System.Drawing.Color.White
        Me.lblPropertyTitle.Location = New System.Drawing.Point(-2, 0)
        Me.lblPropertyTitle.Name = "lblPropertyTitle"
        Me.lblPropertyTitle.Size = New System.Drawing.Size(455, 25)
        Me.lblPropertyTitle.TabIndex = 0
        Me.lblPropertyTitle.Text = "　プロパティ編集"
        Me.lblPropertyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlQrSelect
        '
        Me.pnlQrSelect.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlQrSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlQrSelect.Controls.Add(Me.cmbQrColor)
        Me.pnlQrSelect.Controls.Add(Me.Label27)
        Me.pnlQrSelect.Controls.Add(Me.btnNotQr)
        Me.pnlQrSelect.Controls.Add(Me.txtQrCode)
        Me.pnlQrSelect.Controls.Add(Me.Label14)
        Me.pnlQrSelect.Controls.Add(Me.rdoText)
        Me.pnlQrSelect.Controls.Add(Me.rdoUrl)
        Me.pnlQrSelect.Controls.Add(Me.rdoEmail)
        Me.pnlQrSelect.Controls.Add(Me.Label16)
        Me.pnlQrSelect.Location = New System.Drawing.Point(3, 347)
        Me.pnlQrSelect.Name = "pnlQrSelect"
        Me.pnlQrSelect.Size = New System.Drawing.Size(455, 110)
        Me.pnlQrSelect.TabIndex = 3
        '
        'cmbQrColor
        '
        Me.cmbQrColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbQrColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbQrColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQrColor.FormattingEnabled = True
        Me.cmbQrColor.Location = New System.Drawing.Point(90, 79)
        Me.cmbQrColor.Name = "cmbQrColor"
        Me.cmbQrColor.Size = New System.Drawing.Size(99, 23)
        Me.cmbQrColor.TabIndex = 10
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(15, 83)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 15)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "色を設定"
        '
        'btnNotQr
        '
        Me.btnNotQr.BackColor = System.Drawing.SystemColors.Control
        Me.btnNotQr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotQr.Location = New System.Drawing.Point(195, 79)
        Me.btnNotQr.Name = "btnNotQr"
        Me.btnNotQr.Size = New System.Drawing.Size(63, 23)
        Me.btnNotQr.TabIndex = 7
        Me.btnNotQr.TabStop = False
        Me.btnNotQr.Text = "非表示"
        Me.btnNotQr.UseVisualStyleBackColor = False
        '
        'txtQrCode
        '
        Me.txtQrCode.BackColor = System.Drawing.Color.White
        Me.txtQrCode.ForeColor = System.Drawing.Color.Black
        Me.txtQrCode.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtQrCode.Location = New System.Drawing.Point(90, 53)
        Me.txtQrCode.Name = "txtQrCode"
        Me.txtQrCode.Size = New System.Drawing.Size(354, 22)
        Me.txtQrCode.TabIndex = 6
        Me.txtQrCode.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 15)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "直接入力"
        '
        'rdoText
        '
        Me.rdoText.AutoSize = True
        Me.rdoText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoText.Location = New System.Drawing.Point(302, 30)
        Me.rdoText.Name = "rdoText"
        Me.rdoText.Size = New System.Drawing.Size(121, 19)
        Me.rdoText.TabIndex = 4
        Me.rdoText.Text = "テキスト表示"
        Me.rdoText.UseVisualStyleBackColor = True
        '
        'rdoUrl
        '
        Me.rdoUrl.AutoSize = True
        Me.rdoUrl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUrl.Location = New System.Drawing.Point(169, 30)
        Me.rdoUrl.Name = "rdoUrl"
        Me.rdoUrl.Size = New System.Drawing.Size(97, 19)
        Me.rdoUrl.TabIndex = 3
        Me.rdoUrl.Text = "(URL)表示"
        Me.rdoUrl.UseVisualStyleBackColor = True
        '
        'rdoEmail
        '
        Me.rdoEmail.AutoSize = True
        Me.rdoEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoEmail.Location = New System.Drawing.Point(20, 30)
        Me.rdoEmail.Name = "rdoEmail"
        Me.rdoEmail.Size = New System.Drawing.Size(121, 19)
        Me.rdoEmail.TabIndex = 2
        Me.rdoEmail.Text = "(E-MAIL)表示"
        Me.rdoEmail.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(-2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(455, 25)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "　ＱＲコード指定"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlQrCode
        '
        Me.pnlQrCode.BackColor = System.Drawing.Color.Transparent
        Me.pnlQrCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlQrCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlQrCode.ForeColor = System.Drawing.Color.Black
        Me.pnlQrCode.Location = New System.Drawing.Point(317, 302)
        Me.pnlQrCode.Name = "pnlQrCode"
        Me.pnlQrCode.Size = New System.Drawing.Size(74, 74)
        Me.pnlQrCode.TabIndex = 11
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.Blue
        Me.btnUp.Location = New System.Drawing.Point(228, 38)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(25, 25)
        Me.btnUp.TabIndex = 7
        Me.btnUp.TabStop = False
        Me.btnUp.Text = "↑"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnLeft
        '
        Me.btnLeft.BackColor = System.Drawing.SystemColors.Control
        Me.btnLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLeft.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeft.ForeColor = System.Drawing.Color.Blue
        Me.btnLeft.Location = New System.Drawing.Point(201, 65)
        Me.btnLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(25, 25)
        Me.btnLeft.TabIndex = 8
        Me.btnLeft.TabStop = False
        Me.btnLeft.Text = "←"
        Me.btnLeft.UseVisualStyleBackColor = False
        '
        'btnRight
        '
        Me.btnRight.BackColor = System.Drawing.SystemColors.Control
        Me.btnRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRight.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRight.ForeColor = System.Drawing.Color.Blue
        Me.btnRight.Location = New System.Drawing.Point(255, 65)
        Me.btnRight.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(25, 25)
        Me.btnRight.TabIndex = 9
        Me.btnRight.TabStop = False
        Me.btnRight.Text = "→"
        Me.btnRight.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.Blue
        Me.btnDown.Location = New System.Drawing.Point(228, 65)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(25, 25)
        Me.btnDown.TabIndex = 10
        Me.btnDown.TabStop = False
        Me.btnDown.Text = "↓"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(327, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 15)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "X座標"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(327, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 15)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Y座標"
        '
        'txtDispX
        '
        Me.txtDispX.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtDispX.ForeColor = System.Drawing.Color.Black
        Me.txtDispX.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDispX.Location = New System.Drawing.Point(376, 28)
        Me.txtDispX.Name = "txtDispX"
        Me.txtDispX.ReadOnly = True
        Me.txtDispX.Size = New System.Drawing.Size(53, 22)
        Me.txtDispX.TabIndex = 13
        Me.txtDispX.TabStop = False
        Me.txtDispX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDispY
        '
        Me.txtDispY.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtDispY.ForeColor = System.Drawing.Color.Black
        Me.txtDispY.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDispY.Location = New System.Drawing.Point(376, 53)
        Me.txtDispY.Name = "txtDispY"
        Me.txtDispY.ReadOnly = True
        Me.txtDispY.Size = New System.Drawing.Size(53, 22)
        Me.txtDispY.TabIndex = 14
        Me.txtDispY.TabStop = False
        Me.txtDispY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(21, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 15)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "移動ピッチ指定"
        '
        'txtPitch
        '
        Me.txtPitch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtPitch.ForeColor = System.Drawing.Color.Black
        Me.txtPitch.Location = New System.Drawing.Point(44, 69)
        Me.txtPitch.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtPitch.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPitch.Name = "txtPitch"
        Me.txtPitch.Size = New System.Drawing.Size(47, 22)
        Me.txtPitch.TabIndex = 0
        Me.txtPitch.TabStop = False
        Me.txtPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPitch.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlDispInit
        '
        Me.pnlDispInit.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlDispInit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDispInit.Controls.Add(Me.txtDispW)
        Me.pnlDispInit.Controls.Add(Me.Label28)
        Me.pnlDispInit.Controls.Add(Me.Label26)
        Me.pnlDispInit.Controls.Add(Me.txtPitch)
        Me.pnlDispInit.Controls.Add(Me.Label21)
        Me.pnlDispInit.Controls.Add(Me.Label18)
        Me.pnlDispInit.Controls.Add(Me.btnUp)
        Me.pnlDispInit.Controls.Add(Me.txtDispY)
        Me.pnlDispInit.Controls.Add(Me.btnLeft)
        Me.pnlDispInit.Controls.Add(Me.txtDispX)
        Me.pnlDispInit.Controls.Add(Me.btnRight)
        Me.pnlDispInit.Controls.Add(Me.Label17)
        Me.pnlDispInit.Controls.Add(Me.btnDown)
        Me.pnlDispInit.Controls.Add(Me.Label15)
        Me.pnlDispInit.Location = New System.Drawing.Point(3, 119)
        Me.pnlDispInit.Name = "pnlDispInit"
        Me.pnlDispInit.Size = New System.Drawing.Size(455, 106)
        Me.pnlDispInit.TabIndex = 1
        '
        'txtDispW
        '
        Me.txtDispW.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtDispW.ForeColor = System.Drawing.Color.Black
        Me.txtDispW.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDispW.Location = New System.Drawing.Point(376, 78)
        Me.txtDispW.Name = "txtDispW"
        Me.txtDispW.ReadOnly = True
        Me.txtDispW.Size = New System.Drawing.Size(53, 22)
        Me.txtDispW.TabIndex = 21
        Me.txtDispW.TabStop = False
        Me.txtDispW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(319, 81)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 15)
        Me.Label28.TabIndex = 20
        Me.Label28.Text = "大きさ"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(97, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 15)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "ピクセル"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(-5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(458, 25)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "　表示位置補正"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPropertyEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlDispInit)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlDispImage)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlQrSelect)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(282, 388)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(461, 459)
        Me.FlowLayoutPanel1.TabIndex = 22
        '
        'pnlDispImage
        '
        Me.pnlDispImage.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlDispImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDispImage.Controls.Add(Me.btnNotImage)
        Me.pnlDispImage.Controls.Add(Me.txtImagePath)
        Me.pnlDispImage.Controls.Add(Me.btnImage)
        Me.pnlDispImage.Controls.Add(Me.Label22)
        Me.pnlDispImage.Location = New System.Drawing.Point(3, 231)
        Me.pnlDispImage.Name = "pnlDispImage"
        Me.pnlDispImage.Size = New System.Drawing.Size(455, 110)
        Me.pnlDispImage.TabIndex = 2
        '
        'btnNotImage
        '
        Me.btnNotImage.BackColor = System.Drawing.SystemColors.Control
        Me.btnNotImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotImage.ForeColor = System.Drawing.Color.Black
        Me.btnNotImage.Location = New System.Drawing.Point(114, 37)
        Me.btnNotImage.Name = "btnNotImage"
        Me.btnNotImage.Size = New System.Drawing.Size(100, 26)
        Me.btnNotImage.TabIndex = 1
        Me.btnNotImage.TabStop = False
        Me.btnNotImage.Text = "非表示"
        Me.btnNotImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNotImage.UseVisualStyleBackColor = False
        '
        'txtImagePath
        '
        Me.txtImagePath.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtImagePath.ForeColor = System.Drawing.Color.Black
        Me.txtImagePath.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtImagePath.Location = New System.Drawing.Point(9, 72)
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        Me.txtImagePath.Size = New System.Drawing.Size(435, 22)
        Me.txtImagePath.TabIndex = 7
        Me.txtImagePath.TabStop = False
        '
        'btnImage
        '
        Me.btnImage.BackColor = System.Drawing.SystemColors.Control
        Me.btnImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImage.ForeColor = System.Drawing.Color.Black
        Me.btnImage.Image = My.Resources.Resources.InsertPictureHS
        Me.btnImage.Location = New System.Drawing.Point(9, 37)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(100, 26)
        Me.btnImage.TabIndex = 0
        Me.btnImage.TabStop = False
        Me.btnImage.Text = "画像取込"
        Me.btnImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImage.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(-2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(455, 25)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "　表示画像設定"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCommand
        '
        Me.pnlCommand.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlCommand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCommand.Controls.Add(Me.btnFileDelete)
        Me.pnlCommand.Controls.Add(Me.btnPrintSet)
        Me.pnlCommand.Controls.Add(Me.btnDispSet)
        Me.pnlCommand.Controls.Add(Me.btnOpenFile)
        Me.pnlCommand.Controls.Add(Me.btnSaveFile)
        Me.pnlCommand.Controls.Add(Me.btnInitDisp)
        Me.pnlCommand.Location = New System.Drawing.Point(9, 34)
        Me.pnlCommand.Name = "pnlCommand"
        Me.pnlCommand.Size = New System.Drawing.Size(732, 40)
        Me.pnlCommand.TabIndex = 0
        '
        'btnFileDelete
        '
        Me.btnFileDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnFileDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFileDelete.ForeColor = System.Drawing.Color.Black
        Me.btnFileDelete.Image = CType(resources.GetObject("btnFileDelete.Image"), System.Drawing.Image)
        Me.btnFileDelete.Location = New System.Drawing.Point(247, 5)
        Me.btnFileDelete.Name = "btnFileDelete"
        Me.btnFileDelete.Size = New System.Drawing.Size(143, 26)
        Me.btnFileDelete.TabIndex = 7
        Me.btnFileDelete.TabStop = False
        Me.btnFileDelete.Text = "ファイル整理"
        Me.btnFileDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFileDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFileDelete.UseVisualStyleBackColor = False
        '
        'btnPrintSet
        '
        Me.btnPrintSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrintSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrintSet.ForeColor = System.Drawing.Color.Black
        Me.btnPrintSet.Image = My.Resources.Resources.ThumbnailView
        Me.btnPrintSet.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrintSet.Location = New System.Drawing.Point(396, 5)
        Me.btnPrintSet.Name = "btnPrintSet"
        Me.btnPrintSet.Size = New System.Drawing.Size(105, 26)
        Me.btnPrintSet.TabIndex = 6
        Me.btnPrintSet.TabStop = False
        Me.btnPrintSet.Text = "印刷設定"
        Me.btnPrintSet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrintSet.UseVisualStyleBackColor = False
        '
        'btnDispSet
        '
        Me.btnDispSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnDispSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDispSet.ForeColor = System.Drawing.Color.Black
        Me.btnDispSet.Image = My.Resources.Resources.CascadeWindowsHS
        Me.btnDispSet.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDispSet.Location = New System.Drawing.Point(507, 5)
        Me.btnDispSet.Name = "btnDispSet"
        Me.btnDispSet.Size = New System.Drawing.Size(105, 26)
        Me.btnDispSet.TabIndex = 5
        Me.btnDispSet.TabStop = False
        Me.btnDispSet.Text = "全て表示"
        Me.btnDispSet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDispSet.UseVisualStyleBackColor = False
        '
        'btnOpenFile
        '
        Me.btnOpenFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpenFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpenFile.ForeColor = System.Drawing.Color.Black
        Me.btnOpenFile.Image = CType(resources.GetObject("btnOpenFile.Image"), System.Drawing.Image)
        Me.btnOpenFile.Location = New System.Drawing.Point(7, 5)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(65, 26)
        Me.btnOpenFile.TabIndex = 0
        Me.btnOpenFile.TabStop = False
        Me.btnOpenFile.Text = "開く"
        Me.btnOpenFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOpenFile.UseVisualStyleBackColor = False
        '
        'btnSaveFile
        '
        Me.btnSaveFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveFile.ForeColor = System.Drawing.Color.Black
        Me.btnSaveFile.Image = CType(resources.GetObject("btnSaveFile.Image"), System.Drawing.Image)
        Me.btnSaveFile.Location = New System.Drawing.Point(77, 5)
        Me.btnSaveFile.Name = "btnSaveFile"
        Me.btnSaveFile.Size = New System.Drawing.Size(165, 26)
        Me.btnSaveFile.TabIndex = 1
        Me.btnSaveFile.TabStop = False
        Me.btnSaveFile.Text = "名前を付けて保存"
        Me.btnSaveFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveFile.UseVisualStyleBackColor = False
        '
        'btnInitDisp
        '
        Me.btnInitDisp.BackColor = System.Drawing.SystemColors.Control
        Me.btnInitDisp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInitDisp.ForeColor = System.Drawing.Color.Black
        Me.btnInitDisp.Image = My.Resources.Resources.Edit_UndoHS
        Me.btnInitDisp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInitDisp.Location = New System.Drawing.Point(617, 5)
        Me.btnInitDisp.Name = "btnInitDisp"
        Me.btnInitDisp.Size = New System.Drawing.Size(105, 26)
        Me.btnInitDisp.TabIndex = 4
        Me.btnInitDisp.TabStop = False
        Me.btnInitDisp.Text = "リセット"
        Me.btnInitDisp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInitDisp.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(8, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(269, 27)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = " ▼テンプレート選択"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'treeTemplate
        '
        Me.treeTemplate.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.treeTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.treeTemplate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.treeTemplate.Location = New System.Drawing.Point(8, 108)
        Me.treeTemplate.Name = "treeTemplate"
        Me.treeTemplate.Size = New System.Drawing.Size(268, 504)
        Me.treeTemplate.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Teal
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(285, 81)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(455, 27)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = " ▼変更する文章、画像を直接クリックしてください。"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了XToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripMenuItem2.Text = "ファイル(&F)"
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripSeparator1, Me.バージョン情報AToolStripMenuIte})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripMenuItem3.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem4.Text = "操作手順書(&M)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem5.Text = "著作権者ホームページ(&H)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
        '
        'バージョン情報AToolStripMenuIte
        '
        Me.バージョン情報AToolStripMenuIte.Name = "バージョン情報AToolStripMenuIte"
        Me.バージョン情報AToolStripMenuIte.Size = New System.Drawing.Size(215, 22)
        Me.バージョン情報AToolStripMenuIte.Text = "バージョン情報(&A)"
        '
        'lvSearchItem
        '
        Me.lvSearchItem.Location = New System.Drawing.Point(11, 430)
        Me.lvSearchItem.Name = "lvSearchItem"
        Me.lvSearchItem.Size = New System.Drawing.Size(239, 40)
        Me.lvSearchItem.TabIndex = 47
        Me.lvSearchItem.UseCompatibleStateImageBehavior = False
        Me.lvSearchItem.View = System.Windows.Forms.View.Details
        Me.lvSearchItem.Visible = False
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripMenuItem6.Text = "ファイル(&F)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem7.Text = "終了(&X)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripMenuItem8.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem9.Text = "操作手順書(&M)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem10.Text = "著作権者ホームページ(&H)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem11.Text = "バージョン情報(&A)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripMenuItem12.Text = "ファイル(&F)"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripMenuItem14.Text = "ヘルプ(&H)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(212, 6)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.ToolStripMenuItem20})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(748, 26)
        Me.MenuStrip1.TabIndex = 48
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19})
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripMenuItem18.Text = "ファイル(&F)"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = My.Resources.Resources.DeleteHS
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripMenuItem19.Text = "終了(&X)"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripSeparator4, Me.ToolStripMenuItem23})
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripMenuItem20.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = My.Resources.Resources.ActualSizeHS
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem21.Text = "操作手順書(&M)"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Image = My.Resources.Resources.PublishPlanHS
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem22.Text = "著作権者ホームページ(&H)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = My.Resources.Resources.PreviousPageHS
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem23.Text = "バージョン情報(&A)"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Location = New System.Drawing.Point(292, 116)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(35, 35)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 31
        Me.picLogo.TabStop = False
        '
        'picOwner
        '
        Me.picOwner.BackColor = System.Drawing.Color.Transparent
        Me.picOwner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOwner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picOwner.Location = New System.Drawing.Point(317, 200)
        Me.picOwner.Name = "picOwner"
        Me.picOwner.Size = New System.Drawing.Size(74, 74)
        Me.picOwner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOwner.TabIndex = 23
        Me.picOwner.TabStop = False
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreview.Cursor = System.Windows.Forms.Cursors.No
        Me.picPreview.Location = New System.Drawing.Point(285, 108)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(455, 275)
        Me.picPreview.TabIndex = 4
        Me.picPreview.TabStop = False
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = My.Resources.Resources.DeleteHS
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem13.Text = "終了(&X)"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = My.Resources.Resources.ActualSizeHS
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem15.Text = "操作手順書(&M)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = My.Resources.Resources.PublishPlanHS
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem16.Text = "著作権者ホームページ(&H)"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Image = My.Resources.Resources.PreviousPageHS
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem17.Text = "バージョン情報(&A)"
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 620)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lvSearchItem)
        Me.Controls.Add(Me.pnlCommand)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.treeTemplate)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.picOwner)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.pnlQrCode)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picPreview)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "レイアウト編集／登録画面"
        Me.pnlPropertyEdit.ResumeLayout(False)
        Me.pnlPropertyEdit.PerformLayout()
        Me.pnlQrSelect.ResumeLayout(False)
        Me.pnlQrSelect.PerformLayout()
        CType(Me.txtPitch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDispInit.ResumeLayout(False)
        Me.pnlDispInit.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlDispImage.ResumeLayout(False)
        Me.pnlDispImage.PerformLayout()
        Me.pnlCommand.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 操作手順書MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 著作権者ホームページHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バージョン情報AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 編集内容を保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlPropertyEdit As System.Windows.Forms.Panel
    Friend WithEvents lblPropertyTitle As System.Windows.Forms.Label
    Friend WithEvents txtDispTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnFontSet As System.Windows.Forms.Button
    Friend WithEvents txtFont As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rdoUrl As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmail As System.Windows.Forms.RadioButton
    Friend WithEvents pnlQrCode As System.Windows.Forms.Panel
    Friend WithEvents txtPitch As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDispY As System.Windows.Forms.TextBox
    Friend WithEvents txtDispX As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents pnlQrSelect As System.Windows.Forms.Panel
    Friend WithEvents pnlDispInit As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoText As System.Windows.Forms.RadioButton
    Friend WithEvents txtQrCode As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents picOwner As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDispImage As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents btnNotDisp As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents treeTemplate As System.Windows.Forms.TreeView
    Friend WithEvents pnlCommand As System.Windows.Forms.Panel
    Friend WithEvents btnNotImage As System.Windows.Forms.Button
    Friend WithEvents btnInitDisp As System.Windows.Forms.Button
    Friend WithEvents btnSaveFile As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バージョン情報AToolStripMenuIte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvSearchItem As System.Windows.Forms.ListView
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents txtLabelTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnDispSet As System.Windows.Forms.Button
    Friend WithEvents btnPrintSet As System.Windows.Forms.Button
    Friend WithEvents btnNotQr As System.Windows.Forms.Button
    Friend WithEvents btnFileDelete As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
End Class
