' Edits the right-click menu shown on the Explorer folder background by writing keys under
' HKEY_CLASSES_ROOT\Directory\Background\shell. The form has four identical slots of controls,
' numbered 1 to 4. In each slot, the combo box picks an action kind, and its change handler
' enables the matching path box, browse button, icon picture box and enable button. The browse and
' picture handlers fill in the path text and the icon location, and the enable handler asks for a
' caption and writes the command and icon values from that slot. On load a snapshot of the shell
' key is exported beside the executable once, and Button2 relies on that snapshot to reset the
' menu.
Imports Microsoft.Win32
Imports System.Text

Public Class Form1
    ''' <summary>
    ''' Win32 call that writes the short form of a path into the builder, up to cchBuffer
    ''' characters; Auto picks the Unicode or ANSI entry point. Every caller passes the startup path
    ''' and uses the builder's text without checking the return value. The short form matters
    ''' because that path is put unquoted into regedit and wscript command lines, where a space
    ''' would split it into separate arguments.
    ''' </summary>
    Public Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal lpszLongPath As String, ByVal lpszShortPath As StringBuilder, ByVal cchBuffer As Integer) As Integer

    ''' <summary>
    ''' Fills path1 from the dialog that matches slot 1's action: index 1 picks a file, index 2 a
    ''' folder, and any other index does nothing. A cancelled dialog leaves the text unchanged.
    ''' FileDialog and FolderDialog are shared by all four slots.
    ''' </summary>
    Private Sub BrowseBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBtn1.Click
        If ComboBox1.SelectedIndex = 1 Then
            If FileDialog.ShowDialog() = DialogResult.OK Then
                path1.Text = FileDialog.FileName
            End If
        End If
        If ComboBox1.SelectedIndex = 2 Then
            If FolderDialog.ShowDialog() = DialogResult.OK Then
                path1.Text = FolderDialog.SelectedPath
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as BrowseBtn1_Click, for ComboBox2 and path2.
    ''' </summary>
    Private Sub BrowseBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBtn2.Click
        If ComboBox2.SelectedIndex = 1 Then
            If FileDialog.ShowDialog() = DialogResult.OK Then
                path2.Text = FileDialog.FileName
            End If
        End If
        If ComboBox2.SelectedIndex = 2 Then
            If FolderDialog.ShowDialog() = DialogResult.OK Then
                path2.Text = FolderDialog.SelectedPath
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as BrowseBtn1_Click, for ComboBox3 and path3.
    ''' </summary>
    Private Sub BrowseBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBtn3.Click
        If ComboBox3.SelectedIndex = 1 Then
            If FileDialog.ShowDialog() = DialogResult.OK Then
                path3.Text = FileDialog.FileName
            End If
        End If
        If ComboBox3.SelectedIndex = 2 Then
            If FolderDialog.ShowDialog() = DialogResult.OK Then
                path3.Text = FolderDialog.SelectedPath
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as BrowseBtn1_Click, for ComboBox4 and path4.
    ''' </summary>
    Private Sub BrowseBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseBtn4.Click
        If ComboBox4.SelectedIndex = 1 Then
            If FileDialog.ShowDialog() = DialogResult.OK Then
                path4.Text = FileDialog.FileName
            End If
        End If
        If ComboBox4.SelectedIndex = 2 Then
            If FolderDialog.ShowDialog() = DialogResult.OK Then
                path4.Text = FolderDialog.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks an icon for slot 1. The chosen file path is kept in ImageLocation because
    ''' EnableBtn1_Click writes that string, not the image, as the menu entry's Icon value.
    ''' </summary>
    Public Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            ' A cancelled dialog leaves the box as it was. The file is read into memory, so it is
            ' not kept locked.
            If PictureDialog.ShowDialog() = DialogResult.OK Then 'Open the dialog...
                PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PictureDialog.FileName))) '...grab the image
                PictureBox1.ImageLocation = PictureDialog.FileName
            End If
        Catch ex As Exception
            ' Reached when the file cannot be read or is not an image; since the assignments above
            ' never ran, the box keeps its earlier image and location.
            MessageBox.Show("No Icon or an invalid type was selected")
        End Try
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_Click, for PictureBox2; PictureDialog is shared by all four boxes.
    ''' </summary>
    Public Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Try
            If PictureDialog.ShowDialog() = DialogResult.OK Then 'Open the dialog...
                PictureBox2.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PictureDialog.FileName))) '...grab the image
                PictureBox2.ImageLocation = PictureDialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("No Icon or an invalid type was selected")
        End Try
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_Click, for PictureBox3.
    ''' </summary>
    Public Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Try
            If PictureDialog.ShowDialog() = DialogResult.OK Then 'Open the dialog...
                PictureBox3.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PictureDialog.FileName))) '...grab the image
                PictureBox3.ImageLocation = PictureDialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("No Icon or an invalid type was selected")
        End Try
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_Click, for PictureBox4.
    ''' </summary>
    Public Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Try
            If PictureDialog.ShowDialog() = DialogResult.OK Then 'Open the dialog...
                PictureBox4.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(PictureDialog.FileName))) '...grab the image
                PictureBox4.ImageLocation = PictureDialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("No Icon or an invalid type was selected")
        End Try
    End Sub

    ''' <summary>
    ''' Puts every slot into its disabled state, then makes the registry snapshot that Button2
    ''' restores from.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Moving from no selection to index 0 raises each SelectedIndexChanged handler, which
        ' disables that slot's path, browse, icon and enable controls until an action is chosen.
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        Try
            'if Window's installation path is like C:\Program Files\Window
            'then returns C:\PROGRA~1\WINDOW~1
            Dim szPath As New StringBuilder(256)
            GetShortPathName(Application.StartupPath, szPath, szPath.Capacity)
            ' The snapshot is written only when none exists yet, so later starts keep the state
            ' from the first run rather than one that already holds entries added here.
            If Not IO.File.Exists(szPath.ToString & "\resetMenu.reg") Then
                ' Shell waits for regedit, so the file is whole before the message and before
                ' Button2 can read it.
                Shell("regedit.exe /e " & szPath.ToString & "\resetMenu.reg HKEY_CLASSES_ROOT\Directory\Background\shell", AppWinStyle.MinimizedFocus, True)
                MsgBox("A backup of your current registry have been created at the application path.")
            End If
        Catch ex As Exception
            ' Errors from the short-path call, the file check or starting regedit are shown as a
            ' message, and the form still finishes loading.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets slot 1's controls by action. Index 0 disables all four controls. Index 1, index 2 and
    ''' any index outside 0 to 4 enable them all. Indexes 3 and 4 enable only the icon box and the
    ''' enable button, because EnableBtn1_Click writes a fixed command for those and never reads
    ''' path1.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = 0 Then
            PictureBox1.Enabled = False
            path1.Enabled = False
            BrowseBtn1.Enabled = False
            EnableBtn1.Enabled = False
        Else
            If ComboBox1.SelectedIndex = 2 Then
                PictureBox1.Enabled = True
                path1.Enabled = True
                BrowseBtn1.Enabled = True
                EnableBtn1.Enabled = True
            Else
                If ComboBox1.SelectedIndex = 3 Then
                    PictureBox1.Enabled = True
                    path1.Enabled = False
                    BrowseBtn1.Enabled = False
                    EnableBtn1.Enabled = True
                Else
                    If ComboBox1.SelectedIndex = 4 Then
                        PictureBox1.Enabled = True
                        path1.Enabled = False
                        BrowseBtn1.Enabled = False
                        EnableBtn1.Enabled = True
                    Else
                        PictureBox1.Enabled = True
                        path1.Enabled = True
                        BrowseBtn1.Enabled = True
                        EnableBtn1.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as ComboBox1_SelectedIndexChanged, applied to slot 2's controls.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.SelectedIndex = 0 Then
            PictureBox2.Enabled = False
            path2.Enabled = False
            BrowseBtn2.Enabled = False
            EnableBtn2.Enabled = False
        Else
            If ComboBox2.SelectedIndex = 2 Then
                PictureBox2.Enabled = True
                path2.Enabled = True
                BrowseBtn2.Enabled = True
                EnableBtn2.Enabled = True
            Else
                If ComboBox2.SelectedIndex = 3 Then
                    PictureBox2.Enabled = True
                    path2.Enabled = False
                    BrowseBtn2.Enabled = False
                    EnableBtn2.Enabled = True
                Else
                    If ComboBox2.SelectedIndex = 4 Then
                        PictureBox2.Enabled = True
                        path2.Enabled = False
                        BrowseBtn2.Enabled = False
                        EnableBtn2.Enabled = True
                    Else
                        PictureBox2.Enabled = True
                        path2.Enabled = True
                        BrowseBtn2.Enabled = True
                        EnableBtn2.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as ComboBox1_SelectedIndexChanged, applied to slot 3's controls.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.SelectedIndex = 0 Then
            PictureBox3.Enabled = False
            path3.Enabled = False
            BrowseBtn3.Enabled = False
            EnableBtn3.Enabled = False
        Else
            If ComboBox3.SelectedIndex = 2 Then
                PictureBox3.Enabled = True
                path3.Enabled = True
                BrowseBtn3.Enabled = True
                EnableBtn3.Enabled = True
            Else
                If ComboBox3.SelectedIndex = 3 Then
                    PictureBox3.Enabled = True
                    path3.Enabled = False
                    BrowseBtn3.Enabled = False
                    EnableBtn3.Enabled = True
                Else
                    If ComboBox3.SelectedIndex = 4 Then
                        PictureBox3.Enabled = True
                        path3.Enabled = False
                        BrowseBtn3.Enabled = False
                        EnableBtn3.Enabled = True
                    Else
                        PictureBox3.Enabled = True
                        path3.Enabled = True
                        BrowseBtn3.Enabled = True
                        EnableBtn3.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as ComboBox1_SelectedIndexChanged, applied to slot 4's controls.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.SelectedIndex = 0 Then
            PictureBox4.Enabled = False
            path4.Enabled = False
            BrowseBtn4.Enabled = False
            EnableBtn4.Enabled = False
        Else
            If ComboBox4.SelectedIndex = 2 Then
                PictureBox4.Enabled = True
                path4.Enabled = True
                BrowseBtn4.Enabled = True
                EnableBtn4.Enabled = True
            Else
                If ComboBox4.SelectedIndex = 3 Then
                    PictureBox4.Enabled = True
                    path4.Enabled = False
                    BrowseBtn4.Enabled = False
                    EnableBtn4.Enabled = True
                Else
                    If ComboBox4.SelectedIndex = 4 Then
                        PictureBox4.Enabled = True
                        path4.Enabled = False
                        BrowseBtn4.Enabled = False
                        EnableBtn4.Enabled = True
                    Else
                        PictureBox4.Enabled = True
                        path4.Enabled = True
                        BrowseBtn4.Enabled = True
                        EnableBtn4.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a menu entry from slot 1. The caption becomes the key name, so reusing a caption
    ''' reopens its key and overwrites the command and icon. A backslash in the caption makes nested
    ''' keys. Registry errors, such as lacking rights to HKEY_CLASSES_ROOT, are not caught in this
    ''' handler.
    ''' </summary>
    Public Sub EnableBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableBtn1.Click
        ' The Windows folder is used to build the full wscript and cmd paths for indexes 3 and 4.
        Dim windir As String = Environment.GetEnvironmentVariable("windir")

        'if Window's installation path is like C:\Program Files\Window
        'then returns C:\PROGRA~1\WINDOW~1
        Dim szPath As New StringBuilder(256)
        ' Only index 3 uses this short path, to point at makedirscript.vbs beside the executable
        ' inside an unquoted command line.
        GetShortPathName(Application.StartupPath, szPath, szPath.Capacity)
        Dim content As String
        content = InputBox("What text would you like to appear in the right click menu?", "One last thing.", "New Item")
        ' InputBox returns an empty string on Cancel or an empty entry; in that case nothing is
        ' written to the registry.
        If content <> "" Then
            ' The entry key and its command subkey are created even when no index below matches.
            ' Close releases the handles CreateSubKey returns.
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content).Close()
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content & "\command").Close()
            If ComboBox1.SelectedIndex = 1 Then
                ' Indexes 1 and 2 write the same kind of value: explorer.exe followed by the
                ' quoted path. For example, path1 D:\Tools\app.exe gives explorer.exe
                ' "D:\Tools\app.exe", where the quotes keep a path with spaces as one argument.
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path1.Text & """")
            End If
            If ComboBox1.SelectedIndex = 2 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path1.Text & """")
            End If
            If ComboBox1.SelectedIndex = 3 Then
                ' Example: with windir C:\Windows and a short startup path C:\PROGRA~1\TOOL, the
                ' command becomes C:\Windows\system32\wscript.exe
                ' C:\PROGRA~1\TOOL\makedirscript.vbs.
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\wscript.exe " & szPath.ToString & "\makedirscript.vbs")
            End If
            If ComboBox1.SelectedIndex = 4 Then
                ' SetValue stores a plain string value here, so %cd% stays as literal text in the
                ' registry.
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\cmd.exe cd %cd%")
            End If
            ' The Icon value is written only when an image was loaded, using the file path kept in
            ' ImageLocation. It goes on the entry key itself, not on its command subkey.
            If Not PictureBox1.Image Is Nothing Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content, "Icon", PictureBox1.ImageLocation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as EnableBtn1_Click, using ComboBox2, path2 and PictureBox2.
    ''' </summary>
    Public Sub EnableBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableBtn2.Click
        Dim windir As String = Environment.GetEnvironmentVariable("windir")

        'if Window's installation path is like C:\Program Files\Window
        'then returns C:\PROGRA~1\WINDOW~1
        Dim szPath As New StringBuilder(256)
        GetShortPathName(Application.StartupPath, szPath, szPath.Capacity)
        Dim content As String
        content = InputBox("What text would you like to appear in the right click menu?", "One last thing.", "New Item")
        If content <> "" Then
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content).Close()
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content & "\command").Close()
            If ComboBox2.SelectedIndex = 1 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path2.Text & """")
            End If
            If ComboBox2.SelectedIndex = 2 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path2.Text & """")
            End If
            If ComboBox2.SelectedIndex = 3 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\wscript.exe " & szPath.ToString & "\makedirscript.vbs")
            End If
            If ComboBox2.SelectedIndex = 4 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\cmd.exe cd %cd%")
            End If
            If Not PictureBox2.Image Is Nothing Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content, "Icon", PictureBox2.ImageLocation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as EnableBtn1_Click, using ComboBox3, path3 and PictureBox3.
    ''' </summary>
    Public Sub EnableBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableBtn3.Click
        Dim windir As String = Environment.GetEnvironmentVariable("windir")

        'if Window's installation path is like C:\Program Files\Window
        'then returns C:\PROGRA~1\WINDOW~1
        Dim szPath As New StringBuilder(256)
        GetShortPathName(Application.StartupPath, szPath, szPath.Capacity)
        Dim content As String
        content = InputBox("What text would you like to appear in the right click menu?", "One last thing.", "New Item")
        If content <> "" Then
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content).Close()
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content & "\command").Close()
            If ComboBox3.SelectedIndex = 1 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path3.Text & """")
            End If
            If ComboBox3.SelectedIndex = 2 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path3.Text & """")
            End If
            If ComboBox3.SelectedIndex = 3 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\wscript.exe " & szPath.ToString & "\makedirscript.vbs")
            End If
            If ComboBox3.SelectedIndex = 4 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\cmd.exe cd %cd%")
            End If
            If Not PictureBox3.Image Is Nothing Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content, "Icon", PictureBox3.ImageLocation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as EnableBtn1_Click, using ComboBox4, path4 and PictureBox4.
    ''' </summary>
    Public Sub EnableBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableBtn4.Click
        Dim windir As String = Environment.GetEnvironmentVariable("windir")

        'if Window's installation path is like C:\Program Files\Window
        'then returns C:\PROGRA~1\WINDOW~1
        Dim szPath As New StringBuilder(256)
        GetShortPathName(Application.StartupPath, szPath, szPath.Capacity)
        Dim content As String
        content = InputBox("What text would you like to appear in the right click menu?", "One last thing.", "New Item")
        If content <> "" Then
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content).Close()
            My.Computer.Registry.ClassesRoot.CreateSubKey("Directory\Background\shell\" & content & "\command").Close()
            If ComboBox4.SelectedIndex = 1 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path4.Text & """")
            End If
            If ComboBox4.SelectedIndex = 2 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", "explorer.exe """ & path4.Text & """")
            End If
            If ComboBox4.SelectedIndex = 3 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\wscript.exe " & szPath.ToString & "\makedirscript.vbs")
            End If
            If ComboBox4.SelectedIndex = 4 Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content & "\command", "", windir & "\system32\cmd.exe cd %cd%")
            End If
            If Not PictureBox4.Image Is Nothing Then
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\Directory\Background\shell\" & content, "Icon", PictureBox4.ImageLocation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the shell key to a fixed file at the root of C:, separate from the startup snapshot
    ''' that Button2 reads.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Shell returns without waiting for regedit, so the message below appears as soon as
            ' regedit starts. Only a failure to start regedit reaches the Catch.
            Shell("regedit.exe /e c:\RegBackupBySmartClick.reg HKEY_CLASSES_ROOT\Directory\Background\shell", AppWinStyle.Hide)
            MsgBox("Backup successfull!, if all fails you have a backup of your registry in c:\RegBackupBySmartClick.reg, simply double click it.", MsgBoxStyle.OkOnly, "woot!")

        Catch ex As Exception
            MsgBox("Well done fk tard. u can't even do a backup.. i suggest u don't use this program.", MsgBoxStyle.OkOnly, "Well done.")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the background menu to the snapshot taken by Form1_Load on the first start.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            'if Window's installation path is like C:\Program Files\Window
            'then returns C:\PROGRA~1\WINDOW~1
            Dim szPath As New StringBuilder(256)
            ' Builds the same short path as Form1_Load, so the check below looks for the snapshot
            ' in the place it was written.
            GetShortPathName(Application.StartupPath, szPath, szPath.Capacity)
            ' Importing a .reg file only adds or updates keys, so the whole shell key is deleted
            ' first. This removes every entry under it, including ones not made here, and the
            ' import then restores just the startup snapshot. Without the snapshot nothing is
            ' deleted and the error below is shown.
            If Not IO.File.Exists(szPath.ToString & "\resetMenu.reg") Then Throw New IO.FileNotFoundException("resetMenu.reg")
            My.Computer.Registry.ClassesRoot.DeleteSubKeyTree("Directory\Background\shell")
            ' Shell returns here without waiting, so the message below can appear before regedit
            ' has finished the import.
            Shell("regedit.exe /i " & szPath.ToString & "\resetMenu.reg")

            MsgBox("Successfully removed the menu!, now press ok to import to the registry")

        Catch ex As Exception
            ' Reached when the snapshot is missing, or when the delete or the regedit start fails.
            ' If the delete succeeded before a later failure, the shell key stays removed.
            MsgBox("There was an error!, import the backup you took at the beginning.")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the about form modally, so this form stays blocked until it is closed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        about.ShowDialog()
    End Sub
End Class
