Imports Microsoft.Win32

''' <summary>
''' Stand-in for Windows' regedit.exe, with the two forms that SmartClick runs, working on Mono's
''' registry: "/e FILE KEY" exports KEY and its subkeys with their string values to FILE in .reg
''' form, and "/i FILE" imports such a file, creating each key and setting each value.
''' </summary>
Module regedit
    Function Main(ByVal args() As String) As Integer
        If args.Length = 3 AndAlso args(0).ToLower = "/e" Then Return Export(args(1), args(2))
        If args.Length = 2 AndAlso args(0).ToLower = "/i" Then Return Import(args(1))
        Console.Error.WriteLine("usage: regedit /e FILE KEY | regedit /i FILE")
        Return 2
    End Function

    ''' <summary>The base key that a full key name starts with, and the rest of the name.</summary>
    Function Hive(ByVal fullName As String, ByRef subKey As String) As RegistryKey
        Dim parts() As String = fullName.Split(New Char() {"\"c}, 2)
        subKey = If(parts.Length > 1, parts(1), "")
        Select Case parts(0).ToUpper
            Case "HKEY_CLASSES_ROOT" : Return Registry.ClassesRoot
            Case "HKEY_CURRENT_USER" : Return Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE" : Return Registry.LocalMachine
            Case "HKEY_USERS" : Return Registry.Users
            Case "HKEY_CURRENT_CONFIG" : Return Registry.CurrentConfig
        End Select
        Return Nothing
    End Function

    Function Export(ByVal file As String, ByVal keyName As String) As Integer
        Dim subKey As String = Nothing
        Dim root As RegistryKey = Hive(keyName, subKey)
        Dim key As RegistryKey = If(root Is Nothing, Nothing, root.OpenSubKey(subKey))
        If key Is Nothing Then
            Console.Error.WriteLine("The key " & keyName & " does not exist.")
            Return 1
        End If
        Dim text As New System.Text.StringBuilder("Windows Registry Editor Version 5.00" & vbCrLf)
        Write(text, key, keyName)
        IO.File.WriteAllText(file, text.ToString)
        Return 0
    End Function

    Sub Write(ByVal text As System.Text.StringBuilder, ByVal key As RegistryKey, ByVal name As String)
        text.Append(vbCrLf & "[" & name & "]" & vbCrLf)
        For Each valueName As String In key.GetValueNames
            Dim value As Object = key.GetValue(valueName)
            If TypeOf value Is String Then
                text.Append(If(valueName = "", "@", Quote(valueName)) & "=" & Quote(value) & vbCrLf)
            End If
        Next
        For Each child As String In key.GetSubKeyNames
            Using childKey As RegistryKey = key.OpenSubKey(child)
                Write(text, childKey, name & "\" & child)
            End Using
        Next
    End Sub

    Function Quote(ByVal value As String) As String
        Return """" & value.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

    Function Import(ByVal file As String) As Integer
        Dim key As RegistryKey = Nothing
        For Each line As String In IO.File.ReadAllLines(file)
            line = line.Trim
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                If key IsNot Nothing Then key.Close()
                Dim subKey As String = Nothing
                key = Hive(line.Substring(1, line.Length - 2), subKey).CreateSubKey(subKey)
            ElseIf key IsNot Nothing AndAlso (line.StartsWith("@=") OrElse line.StartsWith("""")) Then
                Dim position As Integer = 0
                Dim valueName As String = ""
                If line.StartsWith("@") Then position = 1 Else valueName = Unquote(line, position)
                position += 1 ' the "=" between name and value
                key.SetValue(valueName, Unquote(line, position))
            End If
        Next
        If key IsNot Nothing Then key.Close()
        Return 0
    End Function

    ''' <summary>Reads the quoted string that starts at position, leaving position after it.</summary>
    Function Unquote(ByVal line As String, ByRef position As Integer) As String
        Dim value As New System.Text.StringBuilder
        position += 1
        Do While position < line.Length AndAlso line(position) <> """"c
            If line(position) = "\"c Then position += 1
            value.Append(line(position))
            position += 1
        Loop
        position += 1
        Return value.ToString
    End Function
End Module
