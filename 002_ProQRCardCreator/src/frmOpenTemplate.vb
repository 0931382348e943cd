''' <summary>
''' 保存ファイルを開く画面。cmbFileName の各項目は DictionaryEntry で、Key がフルパス、Value が
''' 表示するファイル名。frmMenu は OK のとき選択項目の Key を読み込む。
''' </summary>
Public Class frmOpenTemplate

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' The same folder and search as frmMenu, which opens this form only when a CSV exists.
        Dim diDirectory As New IO.DirectoryInfo(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder"))
        Dim ayFileList As New ArrayList
        For Each aryFile As IO.FileInfo In diDirectory.GetFiles("*.csv", IO.SearchOption.AllDirectories)
            Call ayFileList.Add(New DictionaryEntry(aryFile.FullName, IO.Path.GetFileNameWithoutExtension(aryFile.Name)))
        Next

        cmbFileName.DataSource = ayFileList
        cmbFileName.ValueMember = "Key"
        cmbFileName.DisplayMember = "Value"
        Me.ActiveControl = cmbFileName
    End Sub

    Protected Overridable Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
