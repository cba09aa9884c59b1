<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: a fresh phone, controls by name, and answers for modal windows.</summary>
Public Module TestSupport
    Private mAnswers As New Queue(Of Action(Of Form))
    Private mOpen As New List(Of Form)
    Private WithEvents mTimer As Timer

    ''' <summary>A new empty phone folder, connected as MyPhone.</summary>
    Public Function NewPhone() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "phone-" & Guid.NewGuid().ToString("N"))
        MyPhone = New iPhoneInterface(dir)
        mAnswers.Clear()
        Return dir
    End Function

    ''' <summary>The form's control (or other member) of that name, else the child control so named.</summary>
    Public Function Ctl(ByVal parent As Control, ByVal name As String) As Object
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim p As Reflection.PropertyInfo = parent.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(parent)
        Dim f As Reflection.FieldInfo = parent.GetType().GetField(name, flags)
        If f IsNot Nothing Then Return f.GetValue(parent)
        Return parent.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Clicks a button of a shown form.</summary>
    Public Sub Click(ByVal parent As Control, ByVal name As String)
        DirectCast(Ctl(parent, name), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each next modal window that opens (a MsgBox, a file dialog, a form's ShowDialog) is handed
    ''' to the next of these actions, in order.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray actions As Action(Of Form)())
        For Each a In actions
            mAnswers.Enqueue(a)
        Next
        mOpen = Application.OpenForms.Cast(Of Form).ToList()
        If mTimer Is Nothing Then mTimer = New Timer With {.Interval = 50}
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        Dim modal As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso Not mOpen.Contains(f))
        If modal Is Nothing OrElse Not modal.Visible Then Return
        mOpen.Add(modal)
        If mAnswers.Count = 0 Then mTimer.Stop() : Return
        mAnswers.Dequeue()(modal)
        If mAnswers.Count = 0 Then mTimer.Stop()
    End Sub

    ''' <summary>Closes the window with this result (Yes, No, OK, Cancel).</summary>
    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>
    ''' Answers a file dialog with a full path typed in its name box, or a folder dialog with the
    ''' folder selected in its tree, and accepts it.
    ''' </summary>
    Public Function ChooseFile(ByVal fileName As String) As Action(Of Form)
        Return Sub(f)
                   Dim tree As Control = All(f).FirstOrDefault(Function(c) TypeOf c Is TreeView)
                   If tree IsNot Nothing Then
                       Dim dlg As FolderBrowserDialog = tree.GetType().GetField("parentDialog", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(tree)
                       dlg.SelectedPath = fileName
                       f.DialogResult = DialogResult.OK
                       Return
                   Else
                       All(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = fileName
                   End If
                   All(f).OfType(Of Button).First(Function(b) b.Text = "OK" OrElse b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    Private Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function
End Module
