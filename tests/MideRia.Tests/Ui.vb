' Test helper: answers the program's message boxes, input boxes and dialogs the way a user would,
' from a WinForms timer on the test's own thread (it ticks inside their modal loops).
Imports System.Reflection

Public Module Ui
    ''' <summary>Every message box shown, as "caption|text".</summary>
    Public Messages As New List(Of String)
    ''' <summary>Button text (message boxes) or typed text (input boxes) to give, in order; "OK"/first button when empty.</summary>
    Public Answers As New Queue(Of String)
    ''' <summary>Called for any other modal form; it should fill in and close it.</summary>
    Public OnDialog As Action(Of Form)

    Public Sub Run(ByVal action As Action)
        Messages.Clear()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Tick
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Stop()
            t.Dispose()
            Answers.Clear()
            OnDialog = Nothing
        End Try
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the topmost modal form takes input, as for a user.
        Dim fm = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
        If fm Is Nothing OrElse fm.Tag Is "answered" Then Exit Sub
        If fm.GetType().Name = "MessageBoxForm" Then
            fm.Tag = "answered"
            Dim text = fm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(fm)
            Messages.Add(fm.Text & "|" & text)
            Dim answer = If(Answers.Count > 0, Answers.Dequeue(), "")
            Dim buttons = fm.Controls.OfType(Of Button)().ToList()
            Dim b = buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = answer)
            If b Is Nothing Then b = buttons.First()
            fm.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
        ElseIf fm.GetType() Is GetType(Form) AndAlso fm.Controls.OfType(Of TextBox)().Count = 1 Then
            fm.Tag = "answered"
            Messages.Add(fm.Text & "|" & fm.Controls.OfType(Of Label)().First().Text)
            fm.Controls.OfType(Of TextBox)().First().Text = If(Answers.Count > 0, Answers.Dequeue(), "")
            fm.BeginInvoke(New MethodInvoker(AddressOf fm.Controls.OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = "OK").PerformClick))
        ElseIf OnDialog IsNot Nothing Then
            Dim handler = OnDialog
            OnDialog = Nothing
            fm.BeginInvoke(New MethodInvoker(Sub() handler(fm)))
        End If
    End Sub

    ''' <summary>Calls a member of the program that the program itself calls (events, private routines).</summary>
    Public Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(target, args)
    End Function

    Public Sub Click(ByVal target As Object, ByVal buttonName As String)
        Run(Sub() CType(GetControl(target, buttonName), Button).PerformClick())
    End Sub

    Public Function GetControl(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(target, Nothing)
    End Function
End Module
