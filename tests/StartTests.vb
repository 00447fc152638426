Module StartTests
    Public Sub Start_opens_with_every_row_disabled()
        Dim window As SmartClick.Form1 = Open()
        Check(window.Visible, "Form1 did not open")
        For row As Integer = 1 To 4
            Check(window.Controls("ComboBox" & row).Text = "Type of shortcut", "ComboBox" & row & " is not on its placeholder")
            For Each name As String In {"PictureBox", "path", "BrowseBtn", "EnableBtn"}
                Check(Not window.Controls(name & row).Enabled, name & row & " is enabled")
            Next
        Next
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
