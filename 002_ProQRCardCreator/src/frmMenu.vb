' Declares part of a Windows Forms form, covering how its designer component container is released
' on disposal and holding its menu item, label, combo box and text box fields. It also keeps a
' drag offset size, an array of labels and an array of file path strings.
Imports System.Drawing.Printing
Imports Alvovia.CnDraw


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes base form disposal run even if releasing the component container
        ' throws.
        Try
            ' Components are released only on explicit disposal (disposing True), and the Nothing
            ' check skips forms with no container assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls' events.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbQrColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDispW As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label

#Region "Field"

    ''' <summary>
    ''' 動かす間隔(pixel)
    ''' </summary>
    ''' <remarks></remarks>
    Private dragOffset As Size

    ''' <summary>
    ''' 表示項目リスト
    ''' </summary>
    ''' <remarks></remarks>
    Private lblDispArray() As Label

    ''' <summary>
    ''' 開いているファイル
    ''' </summary>
    ''' <remarks></remarks>
    Private pngFiles() As String

#End Region

End Class
