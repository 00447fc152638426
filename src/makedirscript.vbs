' Run by the "New folder here" menu entry: makes "New Folder" in the folder whose background was
' right-clicked (the working directory), or "New Folder (2)", "New Folder (3)"... when taken.
Dim fso, name, n
Set fso = CreateObject("Scripting.FileSystemObject")
name = "New Folder"
n = 1
Do While fso.FolderExists(name) Or fso.FileExists(name)
    n = n + 1
    name = "New Folder (" & n & ")"
Loop
fso.CreateFolder name
