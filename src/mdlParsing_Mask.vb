Option Explicit On
Option Infer Off

Module mdlParsing_Mask
    ''' <summary>
    ''' Builds the DotNetZip selection string from a mask of the form "incl,incl|excl,excl". Only
    ''' the first "|" splits; any later pipe stays in the exclusion text.
    ''' </summary>
    Public Sub ParseMask()
        Dim strLength As Integer = Len(b_arrMask(CheckedIndex))
        Dim strLocation As Integer = InStr(CStr(b_arrMask(CheckedIndex)), "|")
        Dim packList() As String
        Dim packEntry As String
        Dim includeList() As String
        Dim excludeList() As String
        Dim includeString As String
        Dim excludeString As String
        Dim includeEntry As String
        Dim excludeEntry As String

        'Clear any existing filters from variables
        DNZiMask = ""
        DNZeMask = ""
        DNZMask = ""

        'If there are no exclusions, use every entry as an inclusion
        Select Case strLocation
            Case 0
                'Put all inclusions in the inclusion mask
                packList = CStr(b_arrMask(CheckedIndex)).Split(","c)
                For Each packEntry In packList
                    'Append \*.* if only a folder is given as the entry
                    If InStr(packEntry, ".") = 0 Then packEntry &= "\*.*"
                    DNZiMask += "(name = '" & b_arrDataLoc(CheckedIndex) & "\" & packEntry & "')"
                Next packEntry
            Case Else
                'Break our mask string into independent inclusions and exclusions
                includeString = Left(CStr(b_arrMask(CheckedIndex)), strLocation - 1)
                includeList = includeString.Split(","c)
                excludeString = Right(CStr(b_arrMask(CheckedIndex)), strLength - strLocation)
                excludeList = excludeString.Split(","c)

                'Put all inclusions into the (name = '') or (name = '') ignore sequence
                For Each includeEntry In includeList
                    'Append \*.* if only a folder is given as the entry
                    If InStr(includeEntry, ".") = 0 Then includeEntry &= "\*.*"
                    DNZiMask += "(name = '" & b_arrDataLoc(CheckedIndex) & "\" & includeEntry & "')"
                Next includeEntry

                'Put all exclusions into the (name != '') and (name != '') ignore sequence
                For Each excludeEntry In excludeList
                    'Don't autocomplete our exclusions as they could take on any trailing position
                    If InStr(excludeEntry, ".") = 0 Then excludeEntry = "*\" & excludeEntry & "\*.*"
                    DNZeMask += "(name != '" & excludeEntry & "')"
                Next excludeEntry
        End Select

        'Replace the AND boundaries between groups of inclusions with an OR boundary
        DNZiMask = Replace(DNZiMask, ")(", ") or (")

        'Replace the OR boundaries between exclusion and inclusion masks with an AND boundary
        DNZeMask = Replace(DNZeMask, ")(", ") and (")

        'Combine the two masks now in the .NET Zip-appropriate OR/AND format
        DNZMask = Replace(DNZiMask & DNZeMask, ")(", ") and (")

        'Clean out any doubled backslashes in the mask that may interfere with filtering
        DNZMask = Replace(DNZMask, "\\", "\")
    End Sub
End Module
