''' <summary>
''' The child side of every test. The program reads its command line (Command) and ends itself
''' (End), so each test starts it in a child process of this assembly, with the command line the
''' test gives. Main starts the program as its own Main does (Application.Run(New frmMain)), runs
''' the scenario named in BCMI_SCENARIO once the main window is up, and answers each modal dialog
''' in turn from BCMI_ANSWERS and Answer(), writing "DIALOG ..." lines on standard error.
''' </summary>
Friend Module Harness

    Private ReadOnly m_Answers As New System.Collections.Generic.Queue(Of String)

    Public Function Main() As Integer
        For Each strAnswer As String In Split(Environment.GetEnvironmentVariable("BCMI_ANSWERS"), "|")
            If strAnswer <> "" Then m_Answers.Enqueue(strAnswer)
        Next
        Dim answerer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler answerer.Tick, AddressOf AnswerDialog
        Dim program As New frmMain()
        AddHandler program.Shown, AddressOf StartScenario
        Application.Run(program)
        Return 0
    End Function

    Private Sub StartScenario(ByVal sender As Object, ByVal e As EventArgs)
        Dim strScenario As String = Environment.GetEnvironmentVariable("BCMI_SCENARIO")
        If strScenario = "" Then Return
        Dim starter As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler starter.Tick, Sub()
                                     starter.Enabled = False
                                     Try
                                         Dim strParts() As String = Split(strScenario, ":")
                                         Type.GetType(strParts(0)).GetMethod(strParts(1)).Invoke(Nothing, Nothing)
                                         Console.Error.WriteLine("SCENARIO DONE")
                                         Environment.Exit(0)
                                     Catch ex As Exception
                                         Console.Error.WriteLine("SCENARIO FAILED: " & If(ex.InnerException, ex).ToString())
                                         Environment.Exit(1)
                                     End Try
                                 End Sub
    End Sub

    ''' <summary>Queues answers for the dialogs to come: a control's name or text, "Close", or "file:" and a path.</summary>
    Public Sub Answer(ByVal ParamArray strAnswers() As String)
        For Each strAnswer As String In strAnswers
            m_Answers.Enqueue(strAnswer)
        Next
    End Sub

    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As Form = Nothing
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f.Modal AndAlso f.Visible Then dialog = f
        Next
        If dialog Is Nothing Then Return
        Dim strAnswer As String = If(m_Answers.Count > 0, m_Answers.Dequeue(), "(none)")
        Console.Error.WriteLine("DIALOG " & Describe(dialog) & " -> " & strAnswer)
        If strAnswer = "(none)" Then Environment.Exit(3)
        If strAnswer = "Close" Then
            dialog.Close()
            Return
        End If
        If strAnswer.StartsWith("file:") Then
            For Each c As Control In dialog.Controls
                If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = Mid(strAnswer, 6)
            Next
            strAnswer = "Open"
        End If
        ClickOn(FindControl(dialog, strAnswer))
    End Sub

    ''' <summary>The dialog's name, then the text of its message and visible controls: "dlgYesNoAll: TITLE | NO | YES".</summary>
    Private Function Describe(ByVal dialog As Form) As String
        Dim strTexts As New System.Collections.Generic.List(Of String)
        Dim message As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If message IsNot Nothing Then strTexts.Add(CStr(message.GetValue(dialog)))
        For Each c As Control In dialog.Controls
            If c.Visible AndAlso c.Text <> "" Then strTexts.Add(c.Text)
        Next
        Return If(dialog.Name = "", dialog.GetType().Name, dialog.Name) & ": " & Join(strTexts.ToArray(), " | ")
    End Function

    Private Function FindControl(ByVal parent As Control, ByVal strName As String) As Control
        If parent.Name = strName OrElse parent.Text.Replace("&", "") = strName Then Return parent
        For Each c As Control In parent.Controls
            Dim found As Control = FindControl(c, strName)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Calls a control's protected On... method, as the user's action would: Raise(lbl, "OnClick").</summary>
    Public Sub Raise(ByVal target As Control, ByVal strMethod As String, Optional ByVal args As EventArgs = Nothing)
        Dim method As Reflection.MethodInfo = target.GetType().GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        method.Invoke(target, New Object() {If(args, EventArgs.Empty)})
    End Sub

    Public Sub ClickOn(ByVal target As Control)
        If TypeOf target Is Button Then
            CType(target, Button).PerformClick()
        Else
            Raise(target, "OnClick")
        End If
    End Sub

    Public Function Mouse() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
    End Function

    ''' <summary>Lets the program run (its timers tick) until the condition holds.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal intSeconds As Integer = 30)
        Dim stopAt As Date = Now.AddSeconds(intSeconds)
        Do Until condition()
            If Now > stopAt Then Throw New TimeoutException("condition not met in " & intSeconds & " s")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Reads a private field of a form, such as the packager's drag data.</summary>
    Public Function FieldOf(ByVal target As Object, ByVal strName As String) As Object
        Return target.GetType().GetField(strName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(target)
    End Function

End Module
