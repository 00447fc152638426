Imports Microsoft.Win32

''' <summary>The four rows: type list, Browse, icon box and Enable.</summary>
Module RowTests
    Public Sub Type_list_enables_what_each_type_needs()
        Dim window As SmartClick.Form1 = Open()
        ' Per type, whether each of RowParts is enabled.
        Dim expected(,) As Boolean = {{False, False, False, False}, {True, True, True, True}, {True, True, True, True}, {True, False, False, True}, {True, False, False, True}}
        ' Walking the types from 4 down to 0 ends each row on type 0, whose four parts must all be
        ' disabled again, so a part that an earlier type enabled and none disables is caught.
        For row As Integer = 1 To 4
            For type As Integer = 4 To 0 Step -1
                CType(window.Controls("ComboBox" & row), ComboBox).SelectedIndex = type
                For part As Integer = 0 To 3
                    ' Parts are found by name plus row number, so part 1 of row 3 is path3.
                    Check(window.Controls(RowParts(part) & row).Enabled = expected(type, part), RowParts(part) & row & " wrong for type " & type)
                Next
            Next
        Next
    End Sub

    Public Sub Enable_writes_each_type_of_entry()
        ClearMenu()
        Dim window As SmartClick.Form1 = Open()
        Dim icon As String = IconFile(window)
        Dim folder As String = Application.StartupPath
        ' Row, type, path, the command expected, and whether an icon is loaded.
        Dim cases(,) As Object = {
            {1, 1, Application.ExecutablePath, "explorer.exe """ & Application.ExecutablePath & """", True},
            {2, 2, folder, "explorer.exe """ & folder & """", False},
            {3, 3, "", "C:\Windows\system32\wscript.exe " & folder & "\makedirscript.vbs", True},
            {4, 4, "", "C:\Windows\system32\cmd.exe cd %cd%", False}}
        ' Type 1 puts a quoted file path after explorer.exe and type 2 a quoted folder; the path
        ' box stays empty for types 3 and 4, whose commands are fixed.
        For n As Integer = 0 To 3
            Dim row As Integer = cases(n, 0)
            CType(window.Controls("ComboBox" & row), ComboBox).SelectedIndex = cases(n, 1)
            window.Controls("path" & row).Text = cases(n, 2)
            If cases(n, 4) Then
                ' Preset so that the dialog, answered with Ok, picks this .ico for the row's icon
                ' box.
                window.PictureDialog.FileName = icon
                Answer(AddressOf Ok)
                Click(window.Controls("PictureBox" & row))
                CheckAnswered()
            End If
            ' Enable asks for the entry's name in a window with a text box; Typing enters entryN,
            ' the key that the checks below read.
            Answer(Typing("entry" & row))
            CType(window.Controls("EnableBtn" & row), Button).PerformClick()
            CheckAnswered()
            Check(cases(n, 3).Equals(Value("entry" & row & "\command")), "row " & row & " wrote " & Value("entry" & row & "\command"))
            ' The shared Equals copes with Nothing, so a row without an icon passes only when no
            ' Icon value was written.
            Check(Equals(Value("entry" & row, "Icon"), If(cases(n, 4), icon, Nothing)), "row " & row & " Icon: " & Value("entry" & row, "Icon"))
        Next
    End Sub

    Public Sub Enable_cancelled_writes_nothing()
        ClearMenu()
        Dim window As SmartClick.Form1 = Open()
        ' Type 4 plus a loaded icon gives Enable both a command and an Icon it could write.
        window.ComboBox2.SelectedIndex = 4
        window.PictureDialog.FileName = IconFile(window)
        Answer(AddressOf Ok)
        Click(window.PictureBox2)
        Answer(AddressOf Cancel)
        window.EnableBtn2.PerformClick()
        CheckAnswered()
        Dim menu As RegistryKey = Registry.ClassesRoot.OpenSubKey(MenuKey)
        ' ClearMenu removed the key tree, so the key is either still absent or holds nothing
        ' written by Enable.
        Check(menu Is Nothing OrElse (menu.SubKeyCount = 0 AndAlso menu.ValueCount = 0), "a cancelled Enable wrote to the menu key")
    End Sub

    Public Sub Browse_fills_the_path_from_the_file_and_folder_dialogs()
        Dim window As SmartClick.Form1 = Open()
        ' Type 1 browses with the file dialog; its preset FileName is what the path box must end
        ' up holding.
        window.ComboBox1.SelectedIndex = 1
        window.FileDialog.FileName = Application.ExecutablePath
        Answer(AddressOf Ok)
        window.BrowseBtn1.PerformClick()
        CheckAnswered()
        Check(window.path1.Text = Application.ExecutablePath, "file path: " & window.path1.Text)
        ' Type 2 browses with the folder dialog, so SelectedPath is preset instead.
        window.ComboBox3.SelectedIndex = 2
        window.FolderDialog.SelectedPath = Application.StartupPath
        Answer(AddressOf Ok)
        window.BrowseBtn3.PerformClick()
        CheckAnswered()
        Check(window.path3.Text = Application.StartupPath, "folder path: " & window.path3.Text)
    End Sub

    Public Sub Icon_box_loads_an_icon_and_refuses_a_non_image()
        Dim window As SmartClick.Form1 = Open()
        ' Type 3 enables the icon box but not the path box.
        window.ComboBox4.SelectedIndex = 3
        Dim icon As String = IconFile(window)
        window.PictureDialog.FileName = icon
        Answer(AddressOf Ok)
        Click(window.PictureBox4)
        CheckAnswered()
        Check(window.PictureBox4.Image IsNot Nothing AndAlso window.PictureBox4.ImageLocation = icon, "the icon did not load")
        Dim notAnImage As String = IO.Path.Combine(IO.Path.GetTempPath, "smartclick-not-an-image.ico")
        IO.File.WriteAllText(notAnImage, "not an image")
        window.PictureDialog.FileName = notAnImage
        ' Two windows open: the file dialog, then the refusal message, so the message is Said's
        ' second entry.
        Answer(AddressOf Ok, AddressOf Ok)
        Click(window.PictureBox4)
        CheckAnswered()
        Check(Said(1) = "No Icon or an invalid type was selected", "message: " & Said(1))
        ' A refused file must leave the earlier icon and its location in place.
        Check(window.PictureBox4.Image IsNot Nothing AndAlso window.PictureBox4.ImageLocation = icon, "the box changed: " & window.PictureBox4.ImageLocation)
    End Sub
End Module
