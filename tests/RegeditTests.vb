Imports Microsoft.Win32

''' <summary>The start snapshot, Backup and Reset the menu, which hand their work to regedit.exe.</summary>
Module RegeditTests
    ''' <summary>
    ''' Backup is expected to export here; it is deleted before the click, so only an export made
    ''' then can pass.
    ''' </summary>
    Private Const BackupFile As String = "c:\RegBackupBySmartClick.reg"

    ''' <summary>Deletes the snapshot and starts Form1, which takes it anew.</summary>
    Private Function TakeSnapshot() As SmartClick.Form1
        ' With the snapshot gone, starting Form1 must take it anew and say so; with it present, a
        ' start says nothing.
        IO.File.Delete(Snapshot)
        Dim window As SmartClick.Form1 = Open()
        ' Open answers only the first window opened during Show, so Said holds this text only if
        ' that notice appeared.
        Check(Said.Count = 1 AndAlso Said(0) = "A backup of your current registry have been created at the application path.", "start message: " & String.Join(" | ", Said))
        ' Read as soon as Open returns: the snapshot must already be complete, holding beta's
        ' command.
        Check(ReadFile(Snapshot).Contains("@=""b.exe"""), "no whole snapshot once Form1 is loaded: " & ReadFile(Snapshot))
        Return window
    End Function

    Public Sub Start_snapshot_holds_the_menu_and_a_later_start_keeps_it()
        ClearMenu()
        AddEntry("alpha", "a.exe")
        AddEntry("beta", "b.exe")
        TakeSnapshot().Close()
        Dim first As String = ReadFile(Snapshot)
        ' Each exported key gets its bracketed name, then its string values, so alpha's command
        ' key is followed by @="a.exe".
        Check(first.StartsWith("Windows Registry Editor Version 5.00") AndAlso first.Contains("[HKEY_CLASSES_ROOT\Directory\Background\shell\alpha\command]" & vbCrLf & "@=""a.exe"""), "snapshot: " & first)
        AddEntry("gamma", "c.exe")
        Open()
        Check(Said.Count = 0, "a later start said: " & String.Join(" | ", Said))
        Check(ReadFile(Snapshot) = first, "a later start changed the snapshot")
    End Sub

    Public Sub Backup_exports_the_menu_at_the_click()
        ClearMenu()
        AddEntry("alpha", "a.exe")
        Dim window As SmartClick.Form1 = Open()
        ' Added after Open, so only an export made at the click holds it; Quote doubles its
        ' backslash and escapes its quotes, which is the form the wait expects.
        AddEntry("delta", "C:\d ""x"".exe")
        IO.File.Delete(BackupFile)
        Answer(AddressOf Ok)
        window.Button1.PerformClick()
        CheckAnswered()
        Check(Said(0).StartsWith("Backup successfull!"), "Backup said: " & Said(0))
        Check(WaitFor(Function() ReadFile(BackupFile).Contains("@=""C:\\d \""x\"".exe""")), "backup: " & ReadFile(BackupFile))
        Check(ReadFile(BackupFile).Contains("@=""a.exe"""), "backup lacks alpha: " & ReadFile(BackupFile))
    End Sub

    Public Sub Reset_removes_later_entries_and_restores_the_snapshot()
        ClearMenu()
        AddEntry("alpha", "a.exe")
        AddEntry("beta", "b.exe")
        Dim window As SmartClick.Form1 = TakeSnapshot()
        AddEntry("gamma", "c.exe")
        ' alpha leaves the live menu, so its return can only come from the snapshot; gamma, added
        ' later, must go.
        Registry.ClassesRoot.DeleteSubKeyTree(MenuKey & "\alpha")
        Answer(AddressOf Ok)
        window.Button2.PerformClick()
        CheckAnswered()
        Check(Said(0) = "Successfully removed the menu!, now press ok to import to the registry", "Reset said: " & Said(0))
        ' Polled, since the import runs in regedit's process, not this one.
        Check(WaitFor(Function() "a.exe".Equals(Value("alpha\command")) AndAlso "b.exe".Equals(Value("beta\command"))), "the snapshot's entries did not come back")
        Check(Value("gamma\command") Is Nothing, "the later entry is still there")
    End Sub

    Public Sub Reset_without_the_menu_key_or_the_snapshot_shows_the_error()
        Dim window As SmartClick.Form1 = Open()
        ' Cleared after Open, so Reset meets no menu key at all.
        ClearMenu()
        Answer(AddressOf Ok)
        window.Button2.PerformClick()
        CheckAnswered()
        Check(Said(0) = "There was an error!, import the backup you took at the beginning.", "Reset said: " & Said(0))
        AddEntry("alpha", "a.exe")
        ' Now the menu exists but the snapshot does not; Reset must report the same error and keep
        ' alpha.
        IO.File.Delete(Snapshot)
        Answer(AddressOf Ok)
        window.Button2.PerformClick()
        CheckAnswered()
        Check(Said(0) = "There was an error!, import the backup you took at the beginning.", "Reset without the snapshot said: " & Said(0))
        Check("a.exe".Equals(Value("alpha\command")), "Reset without the snapshot deleted the menu")
    End Sub
End Module
