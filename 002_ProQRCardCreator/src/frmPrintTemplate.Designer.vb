<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintTemplate
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintTemplate))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbFileName = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlQrCode = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lvSearchItem = New System.Windows.Forms.ListView()
        Me.txtQrCode = New System.Windows.Forms.TextBox()
        Me.rdoText = New System.Windows.Forms.RadioButton()
        Me.rdoUrl = New System.Windows.Forms.RadioButton()
        Me.rdoEmail = New System.Windows.Forms.RadioButton()
        Me.lblPropertyTitle = New System.Windows.Forms.Label()
        Me.pnlPrintForm = New System.Windows.Forms.Panel()
        Me.lblPrint10 = New System.Windows.Forms.Label()
        Me.lblPrint9 = New System.Windows.Forms.Label()
        Me.lblPrint8 = New System.Windows.Forms.Label()
        Me.lblPrint7 = New System.Windows.Forms.Label()
        Me.lblPrint6 = New System.Windows.Forms.Label()
        Me.lblPrint5 = New System.Windows.Forms.Label()
        Me.lblPrint4 = New System.Windows.Forms.Label()
        Me.lblPrint3 = New System.Windows.Forms.Label()
        Me.lblPrint2 = New System.Windows.Forms.Label()
        Me.lblPrint1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnAllClear = New System.Windows.Forms.Button()
        Me.btnAllSelect = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picOwner = New System.Windows.Forms.PictureBox()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkLineOk = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.pnlPrintForm.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbFileName)
        Me.GroupBox1.Controls.Add(Me.lblTitle)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(298, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 59)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmbFileName
        '
        Me.cmbFileName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbFileName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFileName.FormattingEnabled = True
        Me.cmbFileName.Location = New System.Drawing.Point(139, 22)
        Me.cmbFileName.Name = "cmbFileName"
        Me.cmbFileName.Size = New System.Drawing.Size(306, 23)
        Me.cmbFileName.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Teal
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(11, 21)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(121, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "保存ファイル"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlQrCode
        '
        Me.pnlQrCode.BackColor = System.Drawing.Color.Transparent
        Me.pnlQrCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlQrCode.Cursor = System.Windows.Forms.Cursors.No
        Me.pnlQrCode.ForeColor = System.Drawing.Color.Black
        Me.pnlQrCode.Location = New System.Drawing.Point(330, 289)
        Me.pnlQrCode.Name = "pnlQrCode"
        Me.pnlQrCode.Size = New System.Drawing.Size(74, 74)
        Me.pnlQrCode.TabIndex = 44
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Cursor = System.Windows.Forms.Cursors.No
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(437, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(2, 15)
        Me.Label5.TabIndex = 37
        Me.Label5.Tag = "氏名（ふりがな、ローマ字など）"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Cursor = System.Windows.Forms.Cursors.No
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(417, 340)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 15)
        Me.Label11.TabIndex = 43
        Me.Label11.Tag = "(URL)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Cursor = System.Windows.Forms.Cursors.No
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(417, 316)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(2, 15)
        Me.Label10.TabIndex = 42
        Me.Label10.Tag = "(E-Mail)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Cursor = System.Windows.Forms.Cursors.No
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(553, 292)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(2, 15)
        Me.Label9.TabIndex = 41
        Me.Label9.Tag = "(FAX)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Cursor = System.Windows.Forms.Cursors.No
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(417, 292)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(2, 15)
        Me.Label8.TabIndex = 40
        Me.Label8.Tag = "(TEL)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Cursor = System.Windows.Forms.Cursors.No
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(417, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(2, 15)
        Me.Label7.TabIndex = 39
        Me.Label7.Tag = "(住所)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Cursor = System.Windows.Forms.Cursors.No
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(330, 266)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(2, 15)
        Me.Label6.TabIndex = 38
        Me.Label6.Tag = "〒"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.No
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(536, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(2, 21)
        Me.Label3.TabIndex = 34
        Me.Label3.Tag = "役職名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.No
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(372, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(2, 21)
        Me.Label2.TabIndex = 33
        Me.Label2.Tag = "部署名・所属名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.No
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(345, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 26)
        Me.Label1.TabIndex = 32
        Me.Label1.Tag = "会社名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.No
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(437, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(2, 35)
        Me.Label4.TabIndex = 35
        Me.Label4.Tag = "氏名（漢字）"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvSearchItem
        '
        Me.lvSearchItem.Cursor = System.Windows.Forms.Cursors.No
        Me.lvSearchItem.Location = New System.Drawing.Point(490, 210)
        Me.lvSearchItem.Name = "lvSearchItem"
        Me.lvSearchItem.Size = New System.Drawing.Size(243, 40)
        Me.lvSearchItem.TabIndex = 48
        Me.lvSearchItem.UseCompatibleStateImageBehavior = False
        Me.lvSearchItem.View = System.Windows.Forms.View.Details
        Me.lvSearchItem.Visible = False
        '
        'txtQrCode
        '
        Me.txtQrCode.BackColor = System.Drawing.Color.White
        Me.txtQrCode.Cursor = System.Windows.Forms.Cursors.No
        Me.txtQrCode.ForeColor = System.Drawing.Color.Black
        Me.txtQrCode.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtQrCode.Location = New System.Drawing.Point(557, 256)
        Me.txtQrCode.Name = "txtQrCode"
        Me.txtQrCode.Size = New System.Drawing.Size(176, 22)
        Me.txtQrCode.TabIndex = 49
        Me.txtQrCode.TabStop = False
        Me.txtQrCode.Visible = False
        '
        'rdoText
        '
        Me.rdoText.AutoSize = True
        Me.rdoText.Cursor = System.Windows.Forms.Cursors.No
        Me.rdoText.Location = New System.Drawing.Point(614, 105)
        Me.rdoText.Name = "rdoText"
        Me.rdoText.Size = New System.Drawing.Size(121, 19)
        Me.rdoText.TabIndex = 52
        Me.rdoText.Text = "テキスト表示"
        Me.rdoText.UseVisualStyleBackColor = True
        Me.rdoText.Visible = False
        '
        'rdoUrl
        '
        Me.rdoUrl.AutoSize = True
        Me.rdoUrl.Cursor = System.Windows.Forms.Cursors.No
        Me.rdoUrl.Location = New System.Drawing.Point(504, 105)
        Me.rdoUrl.Name = "rdoUrl"
        Me.rdoUrl.Size = New System.Drawing.Size(97, 19)
        Me.rdoUrl.TabIndex = 51
        Me.rdoUrl.Text = "(URL)表示"
        Me.rdoUrl.UseVisualStyleBackColor = True
        Me.rdoUrl.Visible = False
        '
        'rdoEmail
        '
        Me.rdoEmail.AutoSize = True
        Me.rdoEmail.Cursor = System.Windows.Forms.Cursors.No
        Me.rdoEmail.Location = New System.Drawing.Point(372, 105)
        Me.rdoEmail.Name = "rdoEmail"
        Me.rdoEmail.Size = New System.Drawing.Size(121, 19)
        Me.rdoEmail.TabIndex = 50
        Me.rdoEmail.Text = "(E-MAIL)表示"
        Me.rdoEmail.UseVisualStyleBackColor = True
        Me.rdoEmail.Visible = False
        '
        'lblPropertyTitle
        '
        Me.lblPropertyTitle.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblPropertyTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropertyTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPropertyTitle.ForeColor = System.Drawing.Color.White
        Me.lblPropertyTitle.Location = New System.Drawing.Point(298, 70)
        Me.lblPropertyTitle.Name = "lblPropertyTitle"
        Me.lblPropertyTitle.Size = New System.Drawing.Size(455, 25)
        Me.lblPropertyTitle.TabIndex = 53
        Me.lblPropertyTitle.Text = "　印刷カード（表示イメージ）"
        Me.lblPropertyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlPrintForm
        '
        Me.pnlPrintForm.BackColor = System.Drawing.Color.White
        Me.pnlPrintForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrintForm.Controls.Add(Me.lblPrint10)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint9)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint8)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint7)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint6)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint5)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint4)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint3)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint2)
        Me.pnlPrintForm.Controls.Add(Me.lblPrint1)
        Me.pnlPrintForm.Location = New System.Drawing.Point(8, 66)
        Me.pnlPrintForm.Name = "pnlPrintForm"
        Me.pnlPrintForm.Size = New System.Drawing.Size(229, 340)
        Me.pnlPrintForm.TabIndex = 54
        '
        'lblPrint10
        '
        Me.lblPrint10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint10.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint10.Location = New System.Drawing.Point(117, 272)
        Me.lblPrint10.Name = "lblPrint10"
        Me.lblPrint10.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint10.TabIndex = 9
        Me.lblPrint10.Text = "⑩"
        Me.lblPrint10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint9
        '
        Me.lblPrint9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint9.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint9.Location = New System.Drawing.Point(9, 272)
        Me.lblPrint9.Name = "lblPrint9"
        Me.lblPrint9.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint9.TabIndex = 8
        Me.lblPrint9.Text = "⑨"
        Me.lblPrint9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint8
        '
        Me.lblPrint8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint8.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint8.Location = New System.Drawing.Point(117, 206)
        Me.lblPrint8.Name = "lblPrint8"
        Me.lblPrint8.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint8.TabIndex = 7
        Me.lblPrint8.Text = "⑧"
        Me.lblPrint8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint7
        '
        Me.lblPrint7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint7.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint7.Location = New System.Drawing.Point(9, 206)
        Me.lblPrint7.Name = "lblPrint7"
        Me.lblPrint7.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint7.TabIndex = 6
        Me.lblPrint7.Text = "⑦"
        Me.lblPrint7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint6
        '
        Me.lblPrint6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint6.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint6.Location = New System.Drawing.Point(117, 140)
        Me.lblPrint6.Name = "lblPrint6"
        Me.lblPrint6.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint6.TabIndex = 5
        Me.lblPrint6.Text = "⑥"
        Me.lblPrint6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint5
        '
        Me.lblPrint5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint5.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint5.Location = New System.Drawing.Point(9, 140)
        Me.lblPrint5.Name = "lblPrint5"
        Me.lblPrint5.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint5.TabIndex = 4
        Me.lblPrint5.Text = "⑤"
        Me.lblPrint5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint4
        '
        Me.lblPrint4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint4.Location = New System.Drawing.Point(117, 74)
        Me.lblPrint4.Name = "lblPrint4"
        Me.lblPrint4.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint4.TabIndex = 3
        Me.lblPrint4.Text = "④"
        Me.lblPrint4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint3
        '
        Me.lblPrint3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint3.Location = New System.Drawing.Point(9, 74)
        Me.lblPrint3.Name = "lblPrint3"
        Me.lblPrint3.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint3.TabIndex = 2
        Me.lblPrint3.Text = "③"
        Me.lblPrint3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint2
        '
        Me.lblPrint2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint2.Location = New System.Drawing.Point(117, 9)
        Me.lblPrint2.Name = "lblPrint2"
        Me.lblPrint2.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint2.TabIndex = 1
        Me.lblPrint2.Text = "②"
        Me.lblPrint2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrint1
        '
        Me.lblPrint1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrint1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPrint1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint1.Location = New System.Drawing.Point(9, 9)
        Me.lblPrint1.Name = "lblPrint1"
        Me.lblPrint1.Size = New System.Drawing.Size(100, 57)
        Me.lblPrint1.TabIndex = 0
        Me.lblPrint1.Text = "①"
        Me.lblPrint1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(8, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(230, 27)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = " 印刷面を選択してください"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAllClear
        '
        Me.btnAllClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAllClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllClear.Image = My.Resources.Resources.FillDownHS
        Me.btnAllClear.Location = New System.Drawing.Point(125, 37)
        Me.btnAllClear.Name = "btnAllClear"
        Me.btnAllClear.Size = New System.Drawing.Size(112, 28)
        Me.btnAllClear.TabIndex = 59
        Me.btnAllClear.Text = "全クリア"
        Me.btnAllClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAllClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAllClear.UseVisualStyleBackColor = True
        '
        'btnAllSelect
        '
        Me.btnAllSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAllSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSelect.Image = My.Resources.Resources.FillDownHS
        Me.btnAllSelect.Location = New System.Drawing.Point(8, 37)
        Me.btnAllSelect.Name = "btnAllSelect"
        Me.btnAllSelect.Size = New System.Drawing.Size(111, 28)
        Me.btnAllSelect.TabIndex = 58
        Me.btnAllSelect.Text = "全選択"
        Me.btnAllSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAllSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAllSelect.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Image = My.Resources.Resources.NavBack
        Me.btnOK.Location = New System.Drawing.Point(249, 185)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(37, 32)
        Me.btnOK.TabIndex = 57
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnOK, "選択されている面に、印刷カード（表示イメージ）を設定します。")
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Image = My.Resources.Resources.NavForward
        Me.btnCancel.Location = New System.Drawing.Point(249, 251)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(37, 32)
        Me.btnCancel.TabIndex = 56
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnCancel, "選択されている面から、印刷カード（表示イメージ）を取消します。")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.No
        Me.picLogo.Location = New System.Drawing.Point(305, 103)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(35, 35)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 46
        Me.picLogo.TabStop = False
        '
        'picOwner
        '
        Me.picOwner.BackColor = System.Drawing.Color.Transparent
        Me.picOwner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOwner.Cursor = System.Windows.Forms.Cursors.No
        Me.picOwner.Location = New System.Drawing.Point(330, 187)
        Me.picOwner.Name = "picOwner"
        Me.picOwner.Size = New System.Drawing.Size(74, 74)
        Me.picOwner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOwner.TabIndex = 45
        Me.picOwner.TabStop = False
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreview.Cursor = System.Windows.Forms.Cursors.No
        Me.picPreview.Location = New System.Drawing.Point(298, 95)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(455, 275)
        Me.picPreview.TabIndex = 36
        Me.picPreview.TabStop = False
        '
        'btnPreview
        '
        Me.btnPreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPreview.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPreview.Image = My.Resources.Resources.PrintPreviewHS
        Me.btnPreview.Location = New System.Drawing.Point(456, 379)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(145, 28)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "印刷プレビュー"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExit.Image = My.Resources.Resources.DeleteHS
        Me.btnExit.Location = New System.Drawing.Point(608, 379)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(145, 28)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "キャンセル"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'chkLineOk
        '
        Me.chkLineOk.AutoSize = True
        Me.chkLineOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLineOk.Location = New System.Drawing.Point(308, 383)
        Me.chkLineOk.Name = "chkLineOk"
        Me.chkLineOk.Size = New System.Drawing.Size(138, 19)
        Me.chkLineOk.TabIndex = 60
        Me.chkLineOk.Text = "外枠を印刷する"
        Me.chkLineOk.UseVisualStyleBackColor = True
        '
        'frmPrintTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(761, 415)
        Me.Controls.Add(Me.chkLineOk)
        Me.Controls.Add(Me.btnAllClear)
        Me.Controls.Add(Me.btnAllSelect)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblPropertyTitle)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.rdoText)
        Me.Controls.Add(Me.pnlPrintForm)
        Me.Controls.Add(Me.rdoUrl)
        Me.Controls.Add(Me.rdoEmail)
        Me.Controls.Add(Me.txtQrCode)
        Me.Controls.Add(Me.lvSearchItem)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.picOwner)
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
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintTemplate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷設定画面"
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlPrintForm.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents cmbFileName As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picOwner As System.Windows.Forms.PictureBox
    Friend WithEvents pnlQrCode As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lvSearchItem As System.Windows.Forms.ListView
    Friend WithEvents txtQrCode As System.Windows.Forms.TextBox
    Friend WithEvents rdoText As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUrl As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmail As System.Windows.Forms.RadioButton
    Friend WithEvents lblPropertyTitle As System.Windows.Forms.Label
    Friend WithEvents pnlPrintForm As System.Windows.Forms.Panel
    Friend WithEvents lblPrint10 As System.Windows.Forms.Label
    Friend WithEvents lblPrint9 As System.Windows.Forms.Label
    Friend WithEvents lblPrint8 As System.Windows.Forms.Label
    Friend WithEvents lblPrint7 As System.Windows.Forms.Label
    Friend WithEvents lblPrint6 As System.Windows.Forms.Label
    Friend WithEvents lblPrint5 As System.Windows.Forms.Label
    Friend WithEvents lblPrint4 As System.Windows.Forms.Label
    Friend WithEvents lblPrint3 As System.Windows.Forms.Label
    Friend WithEvents lblPrint2 As System.Windows.Forms.Label
    Friend WithEvents lblPrint1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAllSelect As System.Windows.Forms.Button
    Friend WithEvents btnAllClear As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkLineOk As System.Windows.Forms.CheckBox
End Class
