Imports System.Reflection

''' <summary>
''' What the tests need to drive forms as a user would: a screen opened from the main window's
''' menu, a form's Friend controls and Private handlers, and the modal forms its handlers show,
''' which are closed or answered so that a test never waits on a screen.
''' </summary>
Public Module Ui

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control or field of the form, found by name up its class chain.</summary>
    Public Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType()
        Do While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(target, Nothing)
            Dim f As FieldInfo = t.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(target.GetType().Name, name)
    End Function

    ''' <summary>Calls a handler such as bnOK_Click(sender, e) and returns the captions of the message boxes it showed.</summary>
    Public Function Handle(ByVal target As Object, ByVal handler As String) As List(Of String)
        Dim t As Type = target.GetType()
        Dim m As MethodInfo = Nothing
        Do While m Is Nothing AndAlso t IsNot Nothing
            m = t.GetMethod(handler, Flags Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        Return AnswerMessages(Sub() m.Invoke(target, New Object() {target, EventArgs.Empty}))
    End Function

    ''' <summary>Double-clicks the menu node of a code in the main window and returns the screen it opened.</summary>
    Public Function OpenMenu(ByVal main As jalroNex.DorneVex.MainForm, ByVal code As String) As Form
        Dim tree As New TreeView
        tree.SelectedNode = tree.Nodes.Add(code)
        main.SelectedNode(tree, EventArgs.Empty)
        Return main.ActiveMdiChild
    End Function

    ''' <summary>Runs an action; every modal form it opens is closed after its text is noted.</summary>
    Public Function AnswerMessages(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        AnswerModals(action, Sub(f)
                                 shown.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & f.Text)
                                 f.Close()
                             End Sub)
        Return shown
    End Function

    ''' <summary>
    ''' Runs an action as the user at the screen: a timer hands answer each modal form that was not
    ''' open before, at every tick while that form stays open.
    ''' </summary>
    Public Sub AnswerModals(ByVal action As Action, ByVal answer As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not before.Contains(f) AndAlso f.Modal Then answer(f)
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Sub

End Module
