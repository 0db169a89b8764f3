Imports System.Reflection

''' <summary>
''' Answers the modal dialogs (MsgBox, MessageBox, InputBox) that the code under test shows, from
''' the form's own message loop, and keeps their texts.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    ''' <summary>The answers given in turn: a DialogResult, the text typed into an InputBox, or a file dialog's path.</summary>
    Public ReadOnly Answers As New Queue(Of Object)
    Private WithEvents Timer1 As New Timer With {.Interval = 30, .Enabled = True}

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal Then Continue For
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(text IsNot Nothing, CStr(text.GetValue(f)), f.Text))
            Dim answer As Object = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            If TypeOf answer Is String AndAlso Not Controls(f).OfType(Of TextBox).Any() Then
                ' A file dialog: the path goes into its file-name box, then its Open/Save button.
                Controls(f).Where(Function(c) c.GetType() Is GetType(ComboBox)).ElementAt(1).Text = CStr(answer)
                Controls(f).OfType(Of Button).ElementAt(1).PerformClick()
                Continue For
            ElseIf TypeOf answer Is String Then
                Dim box = Controls(f).OfType(Of TextBox).First()
                box.Text = CStr(answer)
                answer = DialogResult.OK
            End If
            f.DialogResult = CType(answer, DialogResult)
        Next
    End Sub

    Public Shared Function Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ''' <summary>The control of that name, wherever it stands on the form.</summary>
    Public Shared Function Find(Of T As Control)(form As Control, name As String) As T
        Return Controls(form).OfType(Of T).First(Function(x) x.Name = name)
    End Function

    ''' <summary>A form's member (a menu item, a handler's field…) by name.</summary>
    Public Shared Function Member(Of T)(form As Object, name As String) As T
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form), T)
    End Function

    ''' <summary>Calls a form's own event handler, as its control would.</summary>
    Public Shared Sub Raise(form As Object, handler As String, ParamArray args() As Object)
        form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer1.Dispose()
    End Sub
End Class

Public Module Program
    <Runtime.InteropServices.DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(argc As Integer, argv() As String) As Integer
    End Function

    ''' <summary>
    ''' Gives the process the command line that the program is started with: its exe (so that
    ''' Application.StartupPath is the test's folder), then the arguments (Command(),
    ''' My.Application.CommandLineArgs).
    ''' </summary>
    Public Sub SetCommandLine(form As Type, ParamArray args() As String)
        Dim argv = {form.Assembly.Location}.Concat(args).ToArray()
        mono_runtime_set_main_args(argv.Length, argv)
        Dim project = form.Assembly.GetTypes().First(Function(t) t.FullName.EndsWith(".My.MyProject"))
        Dim app = project.GetProperty("Application", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        app.GetType().GetProperty("InternalCommandLine", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(args))
    End Sub
End Module
