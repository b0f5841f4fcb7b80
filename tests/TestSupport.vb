Imports System.IO
Imports System.Reflection
Imports Xunit

' The program's forms share globals and default instances, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers for driving the program's own forms from a test: the main window, a copy of a sample
''' scenario, and the modal windows (message boxes and dialogs) that the code shows.
''' </summary>
Friend Module TestSupport

    ''' <summary>The main window, loaded through its own initfm_Load.</summary>
    Public Function MainWindow() As statecui.initfm
        Dim main As statecui.initfm = statecui.My.MyProject.Forms.initfm
        If Not main.Visible Then main.Show()
        Return main
    End Function

    ''' <summary>
    ''' A fresh copy of a sample scenario folder under tests/data, at a POSIX path with capital
    ''' letters, as a user's folders have: the saves must keep the path's case.
    ''' </summary>
    Public Function CopyScenario(ByVal name As String) As String
        Dim source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
        Dim target As String = Path.Combine(Path.GetTempPath(), "StateCUI-Tests", name & "-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(target)
        For Each file As String In Directory.GetFiles(source)
            System.IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        Return target
    End Function

    ''' <summary>Opens the scenario's .rcu through the main window, as File > Open does.</summary>
    Public Function OpenScenario(ByVal folder As String, Optional ByVal rcu As String = "basin.rcu") As statecui.initfm
        Dim main As statecui.initfm = MainWindow()
        main.scenario_open(Path.Combine(folder, rcu))
        Return main
    End Function

    ''' <summary>
    ''' Watches for the modal windows that the code under test shows: each message box is answered
    ''' (with the next of Answers, else OK/Yes) and its text recorded in Messages; a dialog whose
    ''' Name has a handler in Dialogs is handed to it, and closed if the handler leaves it open.
    ''' </summary>
    Public Class ModalWatcher
        Implements IDisposable

        Public ReadOnly Messages As New List(Of String)
        Public ReadOnly Answers As New Queue(Of DialogResult)
        Public ReadOnly Dialogs As New Dictionary(Of String, Action(Of Form))(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly handled As New HashSet(Of Form)
        Private WithEvents timer As New Timer With {.Interval = 50}

        Public Sub New()
            timer.Start()
        End Sub

        Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If handled.Contains(open) OrElse Not open.Visible Then Continue For
                If open.GetType().Name = "MessageBoxForm" Then
                    handled.Add(open)
                    Messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                    Dim answer As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                    If answer = DialogResult.OK AndAlso MessageBoxHasNoOk(open) Then answer = DialogResult.Yes
                    open.DialogResult = answer
                ElseIf Dialogs.ContainsKey(open.Name) AndAlso open.Modal Then
                    handled.Add(open)
                    Dialogs(open.Name)(open)
                    If open.Visible Then open.Close()
                End If
            Next
        End Sub

        Private Shared Function MessageBoxHasNoOk(ByVal box As Form) As Boolean
            Dim buttons As MessageBoxButtons = CType(box.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box), MessageBoxButtons)
            Return buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Stop()
            timer.Dispose()
        End Sub
    End Class

End Module
