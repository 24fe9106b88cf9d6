' Test helpers: the real Form1 shown under a display, the stand-in's trace, and answers to the
' modal dialogs (Mono's file dialogs and message boxes are managed forms, found in OpenForms).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module FormHelper
    Public ReadOnly TracePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "at3dx-trace.txt")

    ''' <summary>Builds and shows Form1 with a fresh trace file.</summary>
    Public Function ShowForm() As NorvaNex.Form1
        Environment.SetEnvironmentVariable("AT3DX_TRACE", TracePath)
        File.WriteAllText(TracePath, "")
        Dim f As New NorvaNex.Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The trace's lines written since the last ShowForm or ClearTrace.</summary>
    Public Function TraceLines() As String()
        Return File.ReadAllLines(TracePath)
    End Function

    Public Sub ClearTrace()
        File.WriteAllText(TracePath, "")
    End Sub

    ''' <summary>Brings the control's tab pages to the front (PerformClick needs it shown).</summary>
    Public Sub Reveal(ByVal c As Control)
        Dim p As Control = c
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Application.DoEvents()
    End Sub

    ''' <summary>Reveals the button, then clicks it as ClickAnswering does.</summary>
    Public Sub Press(ByVal b As Button, ByVal ParamArray answers() As String)
        Reveal(b)
        ClickAnswering(b, answers)
    End Sub

    ''' <summary>The program's own data behind the form (Form1's private at3dData).</summary>
    Public Function Data(ByVal f As NorvaNex.Form1) As NorvaNex.CAt3dData
        Return CType(GetType(NorvaNex.Form1).GetField("at3dData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), NorvaNex.CAt3dData)
    End Function

    ''' <summary>Clicks a button while answering the modal forms it opens: each answer is
    ''' either a file name for the next file dialog or the text of a message box button.</summary>
    Public Sub ClickAnswering(ByVal button As Button, ByVal ParamArray answers() As String)
        Dim pending As New Queue(Of String)(answers)
        Dim t As New Timer()
        t.Interval = 100
        AddHandler t.Tick, Sub()
                               If pending.Count = 0 Then t.Stop() : Return
                               For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If AnswerForm(frm, pending.Peek()) Then pending.Dequeue() : Exit For
                               Next
                           End Sub
        t.Start()
        button.PerformClick()
        t.Stop()
        Application.DoEvents()
    End Sub

    Private Function AnswerForm(ByVal frm As Form, ByVal answer As String) As Boolean
        Dim typeName As String = frm.GetType().Name
        If typeName = "DialogForm" Then
            Dim combos = AllOf(Of ComboBox)(frm).Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
            combos(1).Text = answer
            Dim ok = AllOf(Of Button)(frm).First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
            ok.PerformClick()
            Return True
        ElseIf typeName = "MessageBoxForm" Then
            Dim b = AllOf(Of Button)(frm).FirstOrDefault(Function(x) x.Text.Replace("&", "") = answer)
            If b Is Nothing Then Return False
            b.PerformClick()
            Return True
        End If
        Return False
    End Function

    ''' <summary>Every control of type T inside parent, at any depth.</summary>
    Public Function AllOf(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(CType(c, T))
            found.AddRange(AllOf(Of T)(c))
        Next
        Return found
    End Function
End Module
