' Stand-in for Windows' regedit. "regedit /e <file> <key>" writes the key's values and subkeys
' to a .reg text file; "regedit /s <file>" writes a .reg file's keys and values back. It works on
' Microsoft.Win32.Registry, which under Mono is the registry the program reads.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Module Regedit
    Function Main(ByVal args As String()) As Integer
        If args.Length = 3 AndAlso args(0).ToLowerInvariant() = "/e" Then
            Dim Key As RegistryKey = OpenKey(args(2).TrimEnd("\"c), False)
            If Key Is Nothing Then Return 1
            Using Writer As New StreamWriter(args(1), False, Encoding.Unicode)
                Writer.WriteLine("Windows Registry Editor Version 5.00")
                Export(Writer, Key, args(2).TrimEnd("\"c))
            End Using
            Return 0
        ElseIf args.Length = 2 AndAlso args(0).ToLowerInvariant() = "/s" Then
            Import(args(1))
            Return 0
        End If
        Console.Error.WriteLine("usage: regedit /e <file> <key>  |  regedit /s <file>")
        Return 2
    End Function

    ''' <summary>
    ''' Opens, or with Create makes, "HKEY_CURRENT_USER\..." or "HKEY_LOCAL_MACHINE\...".
    ''' </summary>
    Function OpenKey(ByVal FullName As String, ByVal Create As Boolean) As RegistryKey
        Dim Split As Integer = FullName.IndexOf("\"c)
        Dim Hive As String = If(Split < 0, FullName, FullName.Substring(0, Split)).ToUpperInvariant()
        Dim Root As RegistryKey = If(Hive = "HKEY_CURRENT_USER", Registry.CurrentUser, If(Hive = "HKEY_LOCAL_MACHINE", Registry.LocalMachine, Nothing))
        If Root Is Nothing OrElse Split < 0 Then Return Root
        Return If(Create, Root.CreateSubKey(FullName.Substring(Split + 1)), Root.OpenSubKey(FullName.Substring(Split + 1)))
    End Function

    Sub Export(ByVal Writer As StreamWriter, ByVal Key As RegistryKey, ByVal FullName As String)
        Writer.WriteLine()
        Writer.WriteLine("[" & FullName & "]")
        For Each Name As String In Key.GetValueNames()
            Dim Line As String = If(Name = "", "@", Quote(Name)) & "="
            Dim Value As Object = Key.GetValue(Name, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
            ' A value whose kind is none of these six, such as REG_NONE, gets nothing after "=" in
            ' this stub, while regedit writes it as hex(0): bytes; hex values also stay on one
            ' line here, where regedit wraps long ones with a trailing backslash.
            Select Case Key.GetValueKind(Name)
                Case RegistryValueKind.String
                    Line &= Quote(CStr(Value))
                Case RegistryValueKind.DWord
                    Line &= "dword:" & CInt(Value).ToString("x8")
                Case RegistryValueKind.Binary
                    Line &= "hex:" & HexList(CType(Value, Byte()))
                Case RegistryValueKind.ExpandString
                    Line &= "hex(2):" & HexList(Encoding.Unicode.GetBytes(CStr(Value) & vbNullChar))
                Case RegistryValueKind.MultiString
                    Line &= "hex(7):" & HexList(Encoding.Unicode.GetBytes(String.Join(vbNullChar, CType(Value, String())) & vbNullChar & vbNullChar))
                Case RegistryValueKind.QWord
                    Line &= "hex(b):" & HexList(BitConverter.GetBytes(CLng(Value)))
            End Select
            Writer.WriteLine(Line)
        Next
        For Each SubName As String In Key.GetSubKeyNames()
            Export(Writer, Key.OpenSubKey(SubName), FullName & "\" & SubName)
        Next
    End Sub

    Sub Import(ByVal RegFile As String)
        Dim Key As RegistryKey = Nothing
        Dim Lines As String() = File.ReadAllLines(RegFile)
        Dim i As Integer = 0
        While i < Lines.Length
            Dim Line As String = Lines(i).Trim()
            ' Long hex values go on over several lines, each but the last ending in "\".
            While Line.EndsWith("\") AndAlso i + 1 < Lines.Length
                i += 1
                Line = Line.Substring(0, Line.Length - 1) & Lines(i).Trim()
            End While
            i += 1
            ' Regedit reads "[-HKEY_...]" as deleting the key and a value of "-" as deleting the
            ' value; here the first gives hive "-HKEY_..." and no key, so the values after it are
            ' skipped, and the second matches no data form, so nothing is removed.
            If Line.StartsWith("[") AndAlso Line.EndsWith("]") Then
                Key = OpenKey(Line.Substring(1, Line.Length - 2), True)
            ElseIf Key IsNot Nothing AndAlso (Line.StartsWith("@=") OrElse Line.StartsWith("""")) Then
                Dim Pos As Integer = 0
                Dim Name As String = ""
                If Line.StartsWith("""") Then Name = Unquote(Line, Pos)
                Pos += If(Name = "", 2, 1)
                Dim Data As String = Line.Substring(Pos)
                If Data.StartsWith("""") Then
                    Key.SetValue(Name, Unquote(Data, 0), RegistryValueKind.String)
                ElseIf Data.StartsWith("dword:") Then
                    Key.SetValue(Name, CInt(Convert.ToUInt32(Data.Substring(6), 16)), RegistryValueKind.DWord)
                ElseIf Data.StartsWith("hex") Then
                    Dim Kind As String = If(Data.StartsWith("hex("), Data.Substring(4, Data.IndexOf(")"c) - 4), "3")
                    Dim Hex As String = Data.Substring(Data.IndexOf(":"c) + 1)
                    Dim Bytes As Byte() = If(Hex = "", New Byte() {}, Array.ConvertAll(Hex.Split(","c), Function(b) Convert.ToByte(b.Trim(), 16)))
                    Select Case Kind.ToLowerInvariant()
                        Case "2"
                            Key.SetValue(Name, Encoding.Unicode.GetString(Bytes).TrimEnd(vbNullChar), RegistryValueKind.ExpandString)
                        Case "7"
                            Key.SetValue(Name, Encoding.Unicode.GetString(Bytes).TrimEnd(vbNullChar).Split(vbNullChar), RegistryValueKind.MultiString)
                        Case "b"
                            Key.SetValue(Name, BitConverter.ToInt64(Bytes, 0), RegistryValueKind.QWord)
                        Case Else
                            Key.SetValue(Name, Bytes, RegistryValueKind.Binary)
                    End Select
                End If
            End If
        End While
    End Sub

    Function Quote(ByVal Text As String) As String
        Return """" & Text.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

    ''' <summary>
    ''' Reads the quoted text that starts at Pos and leaves Pos on the character after it.
    ''' </summary>
    Function Unquote(ByVal Line As String, ByRef Pos As Integer) As String
        Dim Result As New StringBuilder()
        Pos += 1
        While Pos < Line.Length AndAlso Line(Pos) <> """"c
            If Line(Pos) = "\"c AndAlso Pos + 1 < Line.Length Then Pos += 1
            Result.Append(Line(Pos))
            Pos += 1
        End While
        Pos += 1
        Return Result.ToString()
    End Function

    Function HexList(ByVal Bytes As Byte()) As String
        Return String.Join(",", Array.ConvertAll(Bytes, Function(b) b.ToString("x2")))
    End Function
End Module
