Imports System.Reflection

' Answers the modal windows that the program's code opens while a test drives it, and keeps the
' text of every message box, so that a test can check the program's own messages.
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Private mHandler As Func(Of Form, Boolean)
    Private mTimer As Timer
    Private ReadOnly mBusy As New HashSet(Of Form)
    Private ReadOnly mGuarded As New HashSet(Of Form)

    ' Starts answering: each other modal window is handed to handler, once when it returns True
    ' (it dealt with the window), again on the next tick when it returns False; a message box is
    ' first handed to handler too, and when left over answered Yes where it asks, else OK; a
    ' report's preview left over is closed.
    Public Sub Answer(Optional handler As Func(Of Form, Boolean) = Nothing)
        Messages.Clear()
        mBusy.Clear()
        mHandler = handler
        ' A new timer each time: it ticks on the thread of the test that asks (xunit moves between threads).
        If mTimer IsNot Nothing Then mTimer.Dispose()
        mTimer = New Timer With {.Interval = 50}
        AddHandler mTimer.Tick, AddressOf Tick
        mTimer.Start()
    End Sub

    Public ReadOnly Property LastMessage As String
        Get
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End Get
    End Property

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If mGuarded.Add(f) Then NoFinalizer(f)
            If Not f.Modal OrElse f.IsDisposed OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(f, "msgbox_text")))
                If mHandler IsNot Nothing AndAlso mHandler(f) Then Continue For
                Dim buttons = CType(Field(f, "msgbox_buttons"), MessageBoxButtons)
                f.DialogResult = If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
            ElseIf mHandler IsNot Nothing AndAlso Not mBusy.Contains(f) Then
                ' Run outside the timer's tick, so that the windows the handler opens get answered too.
                mBusy.Add(f)
                Dim handler = mHandler
                f.BeginInvoke(New Action(Sub()
                                             If handler(f) Then Return
                                             mBusy.Remove(f)
                                             If f.Name = "StiReportViewer" Then f.Close()
                                         End Sub))
            ElseIf mHandler Is Nothing AndAlso f.Name = "StiReportViewer" Then
                f.Close() ' a report that went out (StiReport.LastReport) and nobody reads on screen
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

    ' Mono's finalizer thread tears down forms that were closed but never disposed (ShowDialog), and
    ' its X11 calls then race the test's own windows: a form and its controls seen open are kept
    ' from the finalizer (the test process ends soon anyway).
    Private Sub NoFinalizer(c As Control)
        GC.SuppressFinalize(c)
        For Each child As Control In c.Controls
            NoFinalizer(child)
        Next
    End Sub

    ' Closes and disposes the forms a test left open, but the programs' main forms (other tests
    ' go on with them) and those in keep.
    Public Sub CloseForms(Optional keep As HashSet(Of Form) = Nothing)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Name = "Frm_main" OrElse (keep IsNot Nothing AndAlso keep.Contains(f)) Then Continue For
            f.Close()
            f.Dispose()
        Next
    End Sub

    ' The program's own instance of a form (My.Forms), which its other forms reach by name.
    Public Function DefaultInstance(formType As Type) As Form
        Dim project = formType.Assembly.GetType(formType.Namespace & ".My.MyProject")
        Dim forms = project.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(formType.Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(forms), Form)
    End Function

    ' Lets the program's timers and windows run until condition holds (or the time is up).
    Public Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 20000) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Runs action under the regional settings of culture name (such as "en-US"), then restores them.
    Public Sub UnderCulture(name As String, action As Action)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
        Try
            action()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ' Runs action under regional settings that write numbers with a decimal comma.
    Public Sub UnderDecimalComma(action As Action)
        UnderCulture("de-DE", action)
    End Sub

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

    ' A control of a form by its name (Member), as the tests read and set them.
    Public Function Ctl(f As Object, name As String) As Object
        Return Member(f, name)
    End Function

    ' As on a new installation: the form finds no language file, and writes it at its open.
    Public Sub NoLanguageFile(formName As String)
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Language", formName & ".ns"))
    End Sub

    ' Text typed into a cell of the form's grid (the stand-in's hosted DataGridView), then Tab, as the user does.
    Public Function TypeAndTab(f As Form, row As Integer, column As String, text As String) As DataGridView
        Return TypeAndTab(CType(Member(Member(f, "GridControl"), "Grid"), DataGridView), row, column, text)
    End Function

    Public Function TypeAndTab(g As DataGridView, row As Integer, column As String, text As String) As DataGridView
        g.Focus()
        g.CurrentCell = g.Rows(row).Cells(column)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        Invoke(g, "ProcessDialogKey", Keys.Tab)
        Return g
    End Function

    ' A key pressed by the user: its key-down and key-up go to the control of f that has the focus,
    ' as the message loop hands them on (PreProcessControlMessage for command and dialog keys, then
    ' the control's window, where the form's KeyPreview sees the key before the control).
    Public Sub PressKey(f As Form, key As Keys)
        Dim c As Control = f
        Do
            Dim child = c.Controls.Cast(Of Control)().FirstOrDefault(Function(x) x.ContainsFocus)
            If child Is Nothing Then Exit Do
            c = child
        Loop
        For Each msg In {&H100, &H101}
            Dim m = Message.Create(c.Handle, msg, New IntPtr(key), IntPtr.Zero)
            If c.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then Invoke(c, "WndProc", m)
        Next
    End Sub

    ' A form opened as its menu entry opens it: shown, its Load run.
    Public Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
