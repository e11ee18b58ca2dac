''' <summary>
''' The formats that Save can write.
''' </summary>
Public Enum NPSConfigFileFormat
    ''' <summary>Plain INI text, as GetString reads it.</summary>
    Legacy = 0
End Enum

''' <summary>
''' An INI file, read as the Windows profile functions read it: section and key names match without
''' regard to case, a missing file, section or key gives the default, and a value in double quotes
''' comes back without them. Every other line of the file is kept as it is.
''' </summary>
Public Class IniFile
    Private ReadOnly Path As String
    Private ReadOnly HoldWrites As Boolean
    Private ReadOnly Lines As New List(Of String)

    ''' <summary>
    ''' With HoldWrites, WriteString changes only the copy in memory until Save is called; otherwise
    ''' each WriteString writes the file at once.
    ''' </summary>
    Public Sub New(ByVal Path As String, Optional ByVal HoldWrites As Boolean = False)
        Me.Path = Path
        Me.HoldWrites = HoldWrites
        If IO.File.Exists(Path) Then Lines.AddRange(IO.File.ReadAllLines(Path))
    End Sub

    Public Function GetString(ByVal Section As String, ByVal Key As String, ByVal [Default] As String) As String
        Dim Index As Integer = FindLine(Section, Key)
        If Index < 0 Then Return [Default]

        Dim Value As String = Lines(Index).Substring(Lines(Index).IndexOf("="c) + 1).Trim()
        If Value.Length >= 2 AndAlso Value.StartsWith("""") AndAlso Value.EndsWith("""") Then
            Value = Value.Substring(1, Value.Length - 2)
        End If
        Return Value
    End Function

    Public Function GetBoolean(ByVal Section As String, ByVal Key As String, ByVal [Default] As String) As Boolean
        Return StringToBool(GetString(Section, Key, [Default]))
    End Function

    ''' <summary>
    ''' Reads the leading number of the value, so text that is no number gives 0.
    ''' </summary>
    Public Function GetInteger(ByVal Section As String, ByVal Key As String, ByVal [Default] As Integer) As Integer
        Return CInt(Val(GetString(Section, Key, [Default])))
    End Function

    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim Entry As String = Key & "=" & Value
        Dim Index As Integer = FindLine(Section, Key)

        If Index >= 0 Then
            Lines(Index) = Entry
        Else
            Index = FindLine(Section, Nothing)
            If Index < 0 Then
                Lines.Add("[" & Section & "]")
                Lines.Add(Entry)
            Else
                ' The new key goes after the section's last non-blank line.
                Dim Last As Integer = Index
                For i As Integer = Index + 1 To Lines.Count - 1
                    If Lines(i).Trim().StartsWith("[") Then Exit For
                    If Lines(i).Trim() <> "" Then Last = i
                Next
                Lines.Insert(Last + 1, Entry)
            End If
        End If

        If Not HoldWrites Then Save()
    End Sub

    ''' <summary>
    ''' Writes every line to the file. Flags is kept for the callers that pass it and changes
    ''' nothing.
    ''' </summary>
    Public Sub Save(Optional ByVal Format As NPSConfigFileFormat = NPSConfigFileFormat.Legacy, Optional ByVal Flags As Integer = 0)
        IO.File.WriteAllLines(Path, Lines.ToArray())
    End Sub

    ''' <summary>
    ''' Returns the line of the key in the section, or of the section's header when Key is Nothing;
    ''' -1 when there is none.
    ''' </summary>
    Private Function FindLine(ByVal Section As String, ByVal Key As String) As Integer
        Dim InSection As Boolean = False

        For i As Integer = 0 To Lines.Count - 1
            Dim Line As String = Lines(i).Trim()
            If Line.StartsWith("[") AndAlso Line.EndsWith("]") Then
                InSection = String.Equals(Line.Substring(1, Line.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
                If InSection AndAlso Key Is Nothing Then Return i
            ElseIf InSection AndAlso Key IsNot Nothing AndAlso Not Line.StartsWith(";") AndAlso Line.Contains("=") Then
                If String.Equals(Line.Substring(0, Line.IndexOf("="c)).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next

        Return -1
    End Function
End Class
