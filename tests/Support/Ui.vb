Imports System.Reflection

' Answers the modal windows that the program's code opens while a test drives it, and keeps the
' text of every message box, so that a test can check the program's own messages.
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Private mHandler As Func(Of Form, Boolean)
    Private mTimer As Timer

    ' Starts answering: each modal window is first handed to handler (which returns True when it
    ' dealt with it); a message box left over is answered Yes where it asks, else OK.
    Public Sub Answer(Optional handler As Func(Of Form, Boolean) = Nothing)
        Messages.Clear()
        mHandler = handler
        If mTimer Is Nothing Then
            mTimer = New Timer With {.Interval = 50}
            AddHandler mTimer.Tick, AddressOf Tick
        End If
        mTimer.Start()
    End Sub

    Public ReadOnly Property LastMessage As String
        Get
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End Get
    End Property

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse f.IsDisposed OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = CStr(Field(f, "msgbox_text"))
                Messages.Add(text)
                If mHandler IsNot Nothing AndAlso mHandler(f) Then Continue For
                Dim buttons = CType(Field(f, "msgbox_buttons"), MessageBoxButtons)
                f.DialogResult = If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
            ElseIf mHandler IsNot Nothing Then
                mHandler(f)
            End If
        Next
    End Sub

    Private Function Field(o As Object, name As String) As Object
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    ' Calls a (private) method of a form, as its own button or key would.
    Public Function Invoke(target As Object, method As String, ParamArray args() As Object) As Object
        Dim t = target.GetType()
        Do While t IsNot Nothing
            Dim m = t.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly).
                FirstOrDefault(Function(x) x.Name = method AndAlso x.GetParameters().Length = args.Length)
            If m IsNot Nothing Then Return m.Invoke(target, args)
            t = t.BaseType
        Loop
        Throw New MissingMethodException(target.GetType().Name, method)
    End Function

    ' Reads a (private) field of a form, e.g. a WithEvents control.
    Public Function Member(target As Object, name As String) As Object
        Dim p = target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return If(p IsNot Nothing, p.GetValue(target), Field(target, name))
    End Function
End Module
