' Shared by the tests of both parts: message boxes and dialogs answered while a job runs, and the
' program run in a process of its own for the jobs that end it, since End ends any test host.
Imports System.Reflection

' The forms share the program's module state, so the tests run one after another.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Module Testhilfen

    ''' <summary>
    ''' Lets the forms of this thread handle their messages for a while.
    ''' </summary>
    Sub Warten(Optional ms As Integer = 300)
        Dim bis As Date = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < bis
    End Sub

    Function Neuer_Ordner() As String
        Dim ordner As String = Path.Combine(Path.GetTempPath(), "ralsavel-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Return ordner
    End Function

    <ThreadStatic> Private wächter As Timer
    Private ReadOnly gesehen As New List(Of String)
    Private antwort As Action(Of Form)

    ''' <summary>
    ''' From now on a timer of this thread closes each message box, noting its text, and hands every
    ''' other modal dialog to the answer that Meldungen gives, so that no test waits for a box.
    ''' </summary>
    Sub Wachen()
        If wächter IsNot Nothing Then Exit Sub
        wächter = New Timer With {.Interval = 100}
        AddHandler wächter.Tick, Sub() Beantworten(AddressOf gesehen.Add, antwort)
        wächter.Start()
    End Sub

    ''' <summary>
    ''' Runs aktion, answering its dialogs with dialog; returns the texts of its message boxes.
    ''' </summary>
    Function Meldungen(aktion As Action, Optional dialog As Action(Of Form) = Nothing) As List(Of String)
        Wachen()
        gesehen.Clear()
        antwort = dialog
        Try
            aktion()
            Warten()
        Finally
            antwort = Nothing
        End Try
        Return gesehen.ToList()
    End Function

    Private ReadOnly offen_seit As New Dictionary(Of Form, Date)

    ''' <summary>
    ''' A dialog still open after 20 seconds is closed, so that a test fails instead of waiting.
    ''' </summary>
    Sub Beantworten(meldung As Action(Of String), dialog As Action(Of Form))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's message box keeps its text in this field.
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                meldung(text.GetValue(f))
                f.Close()
            ElseIf f.Modal Then
                If Not offen_seit.ContainsKey(f) Then offen_seit(f) = Date.Now
                If Date.Now > offen_seit(f).AddSeconds(20) Then
                    f.Close()
                ElseIf dialog IsNot Nothing Then
                    dialog(f)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The tests' own entry for a process of its own: Module1.Main, while message boxes and dialogs
    ''' are answered and written to standard output; the main window, once shown, is written out and
    ''' given the step that RALSAVEL_SCHRITT names: "schliessen", "klick:Name:n" (n clicks), or
    ''' none for any other word.
    ''' </summary>
    Sub Main()
        Dim sichtbar As Integer
        Dim zeit As New Timer With {.Interval = 200}
        AddHandler zeit.Tick,
            Sub()
                Beantworten(Sub(text) Ausgabe("MELDUNG " & text),
                            Sub(f)
                                Ausgabe("DIALOG " & f.Name)
                                f.Close()
                            End Sub)
                Dim haupt As Form = Application.OpenForms.OfType(Of DPD_WebForm)().FirstOrDefault(Function(f) f.Visible)
                ' The step waits until Shown, which comes after the window appears, has run.
                If haupt IsNot Nothing Then sichtbar += 1
                If sichtbar <> 3 Then Exit Sub
                Ausgabe("FENSTER " & haupt.Text)
                Ausgabe("datenpfad=" & Module1.datenpfad)
                Zeigen(haupt)
                ' Outside the tick, so that the timer answers the message boxes that the step shows.
                haupt.BeginInvoke(Sub() Schritt(haupt, Environment.GetEnvironmentVariable("RALSAVEL_SCHRITT").Split(":"c)))
            End Sub
        zeit.Start()
        Module1.Main()
    End Sub

    Private Sub Schritt(haupt As Form, schritt As String())
        If schritt(0) = "schliessen" Then haupt.Close()
        If schritt(0) = "klick" Then
            For i As Integer = 1 To CInt(schritt(2))
                haupt.GetType().GetProperty(schritt(1), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(haupt).PerformClick()
            Next
        End If
    End Sub

    Private Sub Zeigen(c As Control)
        For Each kind As Control In c.Controls
            If TypeOf kind Is TextBox OrElse TypeOf kind Is CefSharp.WinForms.ChromiumWebBrowser Then Ausgabe(kind.GetType().Name & " " & kind.Name & "=" & kind.Text)
            Zeigen(kind)
        Next
    End Sub

    ''' <summary>
    ''' Raises KeyUp at the control as a released key would.
    ''' </summary>
    Sub Taste(c As Control, taste As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(taste)})
    End Sub

    Private Sub Ausgabe(zeile As String)
        Console.WriteLine(zeile)
        Console.Out.Flush()
    End Sub

    ''' <summary>
    ''' Copies the program and these tests into the given folder, where the test has laid its files,
    ''' and runs Main above there in a process of its own with the step and the command-line
    ''' arguments; returns what it wrote once it has ended.
    ''' </summary>
    Function Im_eigenen_Prozess(ordner As String, schritt As String, ParamArray args As String()) As String
        For Each datei As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(datei, Path.Combine(ordner, Path.GetFileName(datei)), True)
        Next
        Dim start As New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(ordner, "ralsavel.Tests.exe")}.Concat(args).Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False,
            .RedirectStandardOutput = True
        }
        start.EnvironmentVariables("RALSAVEL_SCHRITT") = schritt
        Using prozess As Process = Process.Start(start)
            Dim ausgabe As Threading.Tasks.Task(Of String) = prozess.StandardOutput.ReadToEndAsync()
            If Not prozess.WaitForExit(60000) Then
                prozess.Kill()
                Throw New TimeoutException("Das Programm hat nicht geendet: " & ausgabe.Result)
            End If
            Return ausgabe.Result
        End Using
    End Function

End Module
