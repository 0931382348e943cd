Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Ground shared by the tests. They run in the program's folder (templates name their images
''' relative to it) with no saved layouts and no licence entry; Mono's per-user registry goes to a
''' temporary folder; a UI timer answers the modal windows that the program opens.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected Shared ReadOnly AppDir As String = AppDomain.CurrentDomain.BaseDirectory
    Protected Const LicenceKey As String = "Software\ExampleVendor\ProQRCardCreator\License"
    Protected ReadOnly Messages As New List(Of String)
    Private Shared ReadOnly Pending As New List(Of Timer)

    Shared Sub New()
        ' Mono keeps HKCU under $HOME/.mono/registry and fixes that folder on first use.
        GetType(RegistryKey).Assembly.GetType("Microsoft.Win32.KeyHandler") _
            .GetField("user_store", BindingFlags.NonPublic Or BindingFlags.Static) _
            .SetValue(Nothing, IO.Path.Combine(IO.Path.GetTempPath(), "qrcc-tests-" & Process.GetCurrentProcess().Id & "/.mono/registry"))
    End Sub

    Protected Sub New()
        Environment.CurrentDirectory = AppDir
        Application.DoEvents()
        For Each f In IO.Directory.GetFiles(IO.Path.Combine(AppDir, "Data"), "*.csv")
            IO.File.Delete(f)
        Next
        Registry.CurrentUser.DeleteSubKeyTree(LicenceKey, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' What the program left to the collector goes while its windows are still open, as in a
        ' run; then the windows, and clsMain.Main's single-start mutex. Steps that a failed test left
        ' waiting are dropped, so that they answer no window of the next test.
        Pending.ForEach(Sub(t) t.Dispose())
        Pending.Clear()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>Runs the steps in turn on a UI timer, each on every tick until it returns True.</summary>
    Protected Shared Sub Steps(ParamArray acts() As Func(Of Boolean))
        Dim i = 0
        Dim t As New Timer With {.Interval = 100}
        Pending.Add(t)
        AddHandler t.Tick, Sub()
                               If i < acts.Length AndAlso acts(i)() Then i += 1
                               If i = acts.Length Then t.Dispose()
                           End Sub
        t.Start()
    End Sub

    Protected Shared Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>Mono's own dialog window (font, file) while one is open.</summary>
    Protected Shared Function Dialog() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
    End Function

    ''' <summary>Answers the open message box, keeping its text in Messages; False while none is open.</summary>
    Protected Function Answer(result As DialogResult) As Boolean
        Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If box Is Nothing Then Return False
        Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
        box.DialogResult = result
        Return True
    End Function

    ''' <summary>Clicks a button once the current timer tick is over, since the click may open a modal window.</summary>
    Protected Shared Function Click(b As Button) As Boolean
        b?.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
        Return b IsNot Nothing
    End Function

    ''' <summary>Raises a control's event the way a user action does (OnClick, OnMouseDown, OnEnter ...).</summary>
    Protected Shared Sub Raise(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Presses and clicks an item of the card preview.</summary>
    Protected Shared Sub Press(c As Control)
        Raise(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0))
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Protected Shared Function Field(target As Object, name As String) As Object
        Dim t = target.GetType()
        Do Until t.GetField(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Opens the designer on a template, chosen by its caption in the tree.</summary>
    Protected Shared Function OpenMenu(Optional template As String = "01_ブルー") As frmMenu
        Dim f As New frmMenu()
        f.Show()
        f.treeTemplate.SelectedNode = f.treeTemplate.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).First(Function(n) n.Text = template)
        Return f
    End Function

End Class
