' Helpers for tests that drive the program's forms under Xvfb: modal windows (message boxes and
' dialogs the forms open themselves) are answered from a timer while the code under test waits.
Module Ui

    Private WithEvents poll As New Timer With {.Interval = 40}
    Private ReadOnly handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>Texts of the message boxes answered so far.</summary>
    Public ReadOnly boxes As New List(Of String)
    Private boxAnswer As DialogResult = DialogResult.OK

    ''' <summary>Answers every message box with r, from now on.</summary>
    Public Sub AnswerBoxes(ByVal r As DialogResult)
        boxAnswer = r
        poll.Start()
    End Sub

    ''' <summary>Runs act once on the next visible form of type T.</summary>
    Public Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(DirectCast(f, T))))
        poll.Start()
    End Sub

    Public Sub Reset()
        handlers.Clear()
        boxes.Clear()
        boxAnswer = DialogResult.OK
    End Sub

    Private Sub tick() Handles poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                ' Mono's message box keeps its text in a private field.
                Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                boxes.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                f.DialogResult = boxAnswer
                f.Close()
                Continue For
            End If
            Dim i As Integer = handlers.FindIndex(Function(h) h.Key Is f.GetType())
            If i >= 0 Then
                Dim h = handlers(i)
                handlers.RemoveAt(i)
                h.Value.Invoke(f)
            End If
        Next
    End Sub

    ''' <summary>Lets the forms process their messages for ms milliseconds.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 100)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ''' <summary>Runs act once on the next visible form of type t (a Friend form the tests cannot name).</summary>
    Public Sub WhenShown(ByVal t As Type, ByVal act As Action(Of Form))
        handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(t, act))
        poll.Start()
    End Sub

    ''' <summary>A designer field (Friend) or private field of o by name.</summary>
    Public Function Fld(ByVal o As Object, ByVal name As String) As Object
        Dim t As Type = o.GetType()
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Do While t IsNot Nothing
            Dim p As Reflection.PropertyInfo = t.GetProperty(name, flags Or Reflection.BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(o, Nothing)
            Dim f As Reflection.FieldInfo = t.GetField(name, flags Or Reflection.BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
        Throw New ArgumentException(name)
    End Function

    Public Sub Click(ByVal o As Object, ByVal name As String)
        Dim c As Object = Fld(o, name)
        If TypeOf c Is ToolStripItem Then CType(c, ToolStripItem).PerformClick() Else Raise(c, "OnClick")
    End Sub

    ''' <summary>Raises a control's event as the user's mouse would (OnClick, OnDoubleClick).</summary>
    Public Sub Raise(ByVal c As Object, ByVal method As String)
        c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Function Child(Of T As Control)(ByVal parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim r As T = Child(Of T)(c)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

End Module
