Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Runs every test of the test modules and prints "N passed, N failed" last. The modal windows
''' that Form1 raises are answered from a timer that ticks inside their modal loop.
''' </summary>
Module Harness
    Function Main() As Integer
        Dim passed, failed As Integer
        For Each tests As Type In {GetType(StartTests), GetType(RegeditTests), GetType(RowTests)}
            For Each test As MethodInfo In tests.GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                Try
                    test.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & test.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & test.Name & ": " & ex.InnerException.Message)
                End Try
                pending.Clear()
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList
                    open.Dispose()
                Next
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    Public Const MenuKey As String = "Directory\Background\shell"
    Public ReadOnly Snapshot As String = Application.StartupPath & "\resetMenu.reg"
    Public ReadOnly Said As New List(Of String)
    ''' <summary>The names of a row's controls, before its number: icon box, path box, Browse, Enable.</summary>
    Public ReadOnly RowParts() As String = {"PictureBox", "path", "BrowseBtn", "EnableBtn"}
    Private ReadOnly pending As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New List(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 100}

    Sub Check(ByVal condition As Boolean, ByVal failure As String)
        If Not condition Then Throw New Exception(failure)
    End Sub

    ''' <summary>Answers the next modal windows that open, in turn, with these actions.</summary>
    Sub Answer(ByVal ParamArray actions() As Action(Of Form))
        Said.Clear()
        answered.Clear()
        pending.Clear()
        For Each action As Action(Of Form) In actions
            pending.Enqueue(action)
        Next
        ticker.Start()
    End Sub

    ''' <summary>Fails unless every action given to Answer was used.</summary>
    Sub CheckAnswered()
        Check(pending.Count = 0, pending.Count & " expected window(s) never opened; seen: " & String.Join(" | ", Said))
    End Sub

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        If pending.Count = 0 Then Return
        Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If TypeOf top Is SmartClick.Form1 OrElse Not top.Visible OrElse answered.Contains(top) Then Return
        answered.Add(top)
        Dim text As FieldInfo = top.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Said.Add(If(text Is Nothing, top.GetType.Name, text.GetValue(top).ToString))
        Try
            pending.Dequeue()(top)
        Catch ex As Exception
            Said.Add(ex.Message)
            top.Close()
        End Try
    End Sub

    ''' <summary>Clicks the window's OK (its AcceptButton), or closes a message box.</summary>
    Sub Ok(ByVal window As Form)
        If window.AcceptButton Is Nothing Then window.Close() Else window.AcceptButton.PerformClick()
    End Sub

    Sub Cancel(ByVal window As Form)
        window.Close()
    End Sub

    ''' <summary>Types text into the window's text box, then clicks OK.</summary>
    Function Typing(ByVal text As String) As Action(Of Form)
        Return Sub(window)
                   window.Controls.OfType(Of TextBox).First.Text = text
                   Ok(window)
               End Sub
    End Function

    ''' <summary>Opens Form1 as the program does, answering the start snapshot's message if any.</summary>
    Function Open() As SmartClick.Form1
        Dim window As New SmartClick.Form1
        Answer(AddressOf Ok)
        window.Show()
        pending.Clear()
        Return window
    End Function

    ''' <summary>Raises a control's Click event, as a mouse click does.</summary>
    Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Polls for up to ten seconds, for work handed to another process.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew
        Do Until condition()
            If clock.Elapsed.TotalSeconds > 10 Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function

    Function ReadFile(ByVal file As String) As String
        Try
            Return IO.File.ReadAllText(file)
        Catch ex As IO.IOException
            Return ""
        End Try
    End Function

    Sub ClearMenu()
        Registry.ClassesRoot.DeleteSubKeyTree(MenuKey, False)
    End Sub

    ''' <summary>Adds a menu entry and writes it to disk at once, for regedit's process to see.</summary>
    Sub AddEntry(ByVal name As String, ByVal command As String)
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey(MenuKey & "\" & name & "\command")
            key.SetValue("", command)
            key.Flush()
        End Using
    End Sub

    Function Value(ByVal name As String, Optional ByVal valueName As String = "") As Object
        Return Registry.GetValue("HKEY_CLASSES_ROOT\" & MenuKey & "\" & name, valueName, Nothing)
    End Function

    ''' <summary>Writes an .ico file from Form1's own icon.</summary>
    Function IconFile(ByVal window As Form) As String
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "smartclick-test.ico")
        Using stream As IO.FileStream = IO.File.Create(file)
            window.Icon.Save(stream)
        End Using
        Return file
    End Function
End Module
