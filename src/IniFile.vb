Imports System.IO

''' <summary>
''' Reads and writes one INI file ("[Section]" lines followed by "Key=Value" lines) in managed
''' code. Section and key names match without regard to case.
''' </summary>
Public Class IniFile
    Private ReadOnly IniPath As String

    Public Sub New(ByVal Path As String)
        IniPath = Path
    End Sub

    ''' <summary>
    ''' A missing file, section or key gives DefaultValue.
    ''' </summary>
    Public Function GetString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        If Not File.Exists(IniPath) Then Return DefaultValue
        Dim InSection As Boolean = False
        For Each Line As String In File.ReadAllLines(IniPath)
            If IsSection(Line) Then
                InSection = IsSection(Line, Section)
            ElseIf InSection AndAlso IsKey(Line, Key) Then
                Return Line.Substring(Line.IndexOf("="c) + 1).Trim()
            End If
        Next
        Return DefaultValue
    End Function

    ''' <summary>
    ''' Replaces the key's value, or adds the key at the end of its section, or adds the section
    ''' at the end of the file. Every other line is kept.
    ''' </summary>
    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim Lines As New List(Of String)
        If File.Exists(IniPath) Then Lines.AddRange(File.ReadAllLines(IniPath))
        Dim InsertAt As Integer = -1
        For i As Integer = 0 To Lines.Count - 1
            If IsSection(Lines(i)) Then
                If InsertAt <> -1 Then Exit For
                If IsSection(Lines(i), Section) Then InsertAt = i + 1
            ElseIf InsertAt <> -1 AndAlso IsKey(Lines(i), Key) Then
                Lines(i) = Key & "=" & Value
                File.WriteAllLines(IniPath, Lines)
                Exit Sub
            ElseIf InsertAt <> -1 AndAlso Lines(i).Trim() <> "" Then
                InsertAt = i + 1
            End If
        Next
        If InsertAt = -1 Then
            Lines.Add("[" & Section & "]")
            InsertAt = Lines.Count
        End If
        Lines.Insert(InsertAt, Key & "=" & Value)
        File.WriteAllLines(IniPath, Lines)
    End Sub

    Private Shared Function IsSection(ByVal Line As String, Optional ByVal Name As String = Nothing) As Boolean
        Dim Text As String = Line.Trim()
        If Not (Text.StartsWith("[") AndAlso Text.EndsWith("]")) Then Return False
        Return Name Is Nothing OrElse String.Equals(Text.Substring(1, Text.Length - 2).Trim(), Name, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function IsKey(ByVal Line As String, ByVal Key As String) As Boolean
        Dim EqualsAt As Integer = Line.IndexOf("="c)
        Return EqualsAt > 0 AndAlso String.Equals(Line.Substring(0, EqualsAt).Trim(), Key, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
