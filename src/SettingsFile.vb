''' <summary>
''' Reads and writes the key=value lines of Setting.ini beside the program.
''' </summary>
Public Module SettingsFile

    Public ReadOnly Property FileName() As String
        Get
            Return Application.StartupPath & "\Setting.ini"
        End Get
    End Property

    ''' <summary>The value of key, or "" when the file or the key is missing.</summary>
    Public Function ReadSetting(ByVal key As String) As String
        If Not IO.File.Exists(FileName) Then Return ""
        For Each line As String In IO.File.ReadAllLines(FileName)
            If line.StartsWith(key & "=") Then Return line.Substring(key.Length + 1).Trim()
        Next
        Return ""
    End Function

    ''' <summary>Replaces the line of key, or adds it when the file has none.</summary>
    Public Sub WriteSetting(ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(FileName) Then lines.AddRange(IO.File.ReadAllLines(FileName))
        Dim index As Integer = lines.FindIndex(Function(line) line.StartsWith(key & "="))
        If index < 0 Then
            lines.Add(key & "=" & value)
        Else
            lines(index) = key & "=" & value
        End If
        IO.File.WriteAllLines(FileName, lines)
    End Sub

End Module
