''' <summary>
''' Checks the program's start and its About window. The entry point is run directly and does not
''' return while Form1 is open, so a local timer ticking in the meantime inspects Form1 once the
''' start notice is answered. It records any type list off its placeholder and any enabled row part,
''' then closes Form1 so the call returns. About is answered through Harness's queue, which reads
''' its version label and clicks OK, and the test then checks that only About closed.
''' </summary>
Module StartTests
    ''' <summary>Starts the program through its own entry point, which must open Form1.</summary>
    Public Sub Start_opens_Form1_with_every_row_disabled()
        Dim problems As New List(Of String)
        Dim ticks As Integer
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick, Sub()
                                     ticks += 1
                                     Dim window As SmartClick.Form1 = Application.OpenForms.OfType(Of SmartClick.Form1).FirstOrDefault
                                     ' After 100 ticks of 100 ms the loop is ended so the call
                                     ' returns; more than 100 ticks then fails as Form1 never
                                     ' opened.
                                     If ticks > 100 Then Application.ExitThread()
                                     ' Waits while any other window, such as the start notice, is
                                     ' still open alongside Form1.
                                     If window Is Nothing OrElse Not window.Visible OrElse Application.OpenForms.Count > 1 Then Return
                                     watcher.Stop()
                                     For row As Integer = 1 To 4
                                         If window.Controls("ComboBox" & row).Text <> "Type of shortcut" Then problems.Add("ComboBox" & row & " is not on its placeholder")
                                         For Each name As String In RowParts
                                             If window.Controls(name & row).Enabled Then problems.Add(name & row & " is enabled")
                                         Next
                                     Next
                                     window.Close()
                                 End Sub
        watcher.Start()
        Answer(AddressOf Ok)
        GetType(SmartClick.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        watcher.Stop()
        Check(ticks <= 100, "Form1 never opened")
        Check(problems.Count = 0, String.Join(", ", problems))
    End Sub

    Public Sub About_shows_the_version_and_OK_closes_it()
        Dim window As SmartClick.Form1 = Open()
        Dim shown As Form = Nothing
        Dim version As String = Nothing
        Answer(Sub(about)
                   shown = about
                   version = about.Controls("VersionLabel").Text
                   Ok(about)
               End Sub)
        window.Button3.PerformClick()
        CheckAnswered()
        Check(TypeOf shown Is SmartClick.about, "the window opened is " & Said(0))
        Check(version.Contains(GetType(SmartClick.about).Assembly.GetName.Version.ToString), "no version shown: " & version)
        Check(Not shown.Visible AndAlso window.Visible, "About did not close, or Form1 closed too")
    End Sub
End Module
