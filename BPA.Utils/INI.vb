Imports System.IO
Imports BPA.Types

''' <summary>
''' INI rules: Path is the file, iniSection the section, ItemName the key and ExpectedValue the
''' value. Section and key names match without regard to case, as Windows' profile functions do.
''' </summary>
Public Module INI
    Function GetINIValue(ByRef bparule As BPARule) As Boolean
        ' A missing file, section or key can be written by the fix.
        bparule.canbefixed = True
        Try
            If Not File.Exists(bparule.Path) Then
                bparule.extendeddetails = "The INI file was not found"
                Return False
            End If
            Dim lines As New List(Of String)(File.ReadAllLines(bparule.Path))
            Dim sectionend As Integer
            Dim index As Integer = FindKey(lines, bparule.iniSection, bparule.ItemName, sectionend)
            If index < 0 Then
                bparule.extendeddetails = If(sectionend < 0, "The INI section was not found", "The INI key was not found")
                Return False
            End If
            bparule.ActualValue = lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim
            If bparule.ActualValue <> bparule.ExpectedValue Then
                bparule.extendeddetails = "The INI value is not the expected value"
                Return False
            End If
            Return True
        Catch ex As Exception
            bparule.extendeddetails = "An error Occurred while reading the INI file: " + ex.Message
            bparule.canbefixed = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the key in its section, adding the key, the section or the file when missing, and leaves
    ''' every other line as it was.
    ''' </summary>
    Function SetINIvalue(ByRef bparule As BPARule) As Boolean
        Try
            Dim lines As New List(Of String)
            If File.Exists(bparule.Path) Then
                lines.AddRange(File.ReadAllLines(bparule.Path))
            End If
            Dim entry As String = bparule.ItemName & "=" & bparule.ExpectedValue
            Dim sectionend As Integer
            Dim index As Integer = FindKey(lines, bparule.iniSection, bparule.ItemName, sectionend)
            If index >= 0 Then
                lines(index) = entry
            ElseIf sectionend >= 0 Then
                lines.Insert(sectionend, entry)
            Else
                lines.Add("[" & bparule.iniSection & "]")
                lines.Add(entry)
            End If
            File.WriteAllLines(bparule.Path, lines)
            Return True
        Catch ex As Exception
            bparule.extendeddetails = "An error Occurred while writing the INI file: " + ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the index of the key's line in the section, or -1. sectionend is the index after the
    ''' section's last non-blank line, or -1 when there is no such section.
    ''' </summary>
    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionend As Integer) As Integer
        Dim insection As Boolean = False
        sectionend = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                insection = String.Equals(line.Substring(1, line.Length - 2).Trim, section, StringComparison.OrdinalIgnoreCase)
                If insection Then sectionend = i + 1
            ElseIf insection AndAlso line.Length > 0 Then
                sectionend = i + 1
                Dim equals As Integer = line.IndexOf("="c)
                If equals > 0 AndAlso String.Equals(line.Substring(0, equals).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function
End Module
