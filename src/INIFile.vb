''' <summary>
''' An INI file held in memory: its sections in file order, each with its keys in order. Values
''' are kept as written, quotes included. Names are matched without regard to case.
''' </summary>
Public Class INIFile

    ''' <summary>
    ''' Sections stay in the order they were added. AddSection does not check for an existing name,
    ''' so duplicates can exist and GetSection returns the first.
    ''' </summary>
    Private m_Sections As New List(Of INISection)

    Public Class INIKey
        Public name As String
        Public value As String
    End Class

    Public Class INISection
        Public name As String
        Friend keys As New List(Of INIKey)

        Public Function GetKey(ByVal keyName As String) As INIKey
            For Each k As INIKey In keys
                ' The first match wins, so a later key with the same name is never returned.
                If String.Equals(k.name, keyName, StringComparison.OrdinalIgnoreCase) Then Return k
            Next
            Return Nothing
        End Function

        Public Sub AddKey(ByVal keyName As String)
            keys.Add(New INIKey With {.name = keyName, .value = ""})
        End Sub

        Public Function RemoveKey(ByVal keyName As String) As Boolean
            ' When no key matches, GetKey returns Nothing, nothing is removed, and the result is
            ' False.
            Return keys.Remove(GetKey(keyName))
        End Function
    End Class

    ' * The sections in file order.
    Public ReadOnly Property sections() As INISection()
        Get
            ' Returns a new array, so changing it leaves the list alone. The section objects are
            ' shared, though.
            Return m_Sections.ToArray()
        End Get
    End Property

    Public Function GetSection(ByVal sectionName As String) As INISection
        For Each s As INISection In m_Sections
            If String.Equals(s.name, sectionName, StringComparison.OrdinalIgnoreCase) Then Return s
        Next
        Return Nothing
    End Function

    Public Sub AddSection(ByVal sectionName As String)
        m_Sections.Add(New INISection With {.name = sectionName})
    End Sub

    Public Function RemoveSection(ByVal sectionName As String) As Boolean
        Return m_Sections.Remove(GetSection(sectionName))
    End Function

    ' * Reads [Section] and Key=Value lines; blank lines, comments and keys before the first
    ' section are not kept.
    Public Sub LoadINI(ByVal fileName As String)
        ' A load replaces all sections rather than merging with them.
        m_Sections.Clear()
        Dim current As INISection = Nothing
        For Each rawLine As String In File.ReadAllLines(fileName)
            Dim line As String = rawLine.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                ' For example, "[ Main ]" gives the name "Main".
                current = New INISection With {.name = line.Substring(1, line.Length - 2).Trim()}
                m_Sections.Add(current)
            ElseIf current IsNot Nothing AndAlso line.IndexOf("=") > 0 AndAlso Not line.StartsWith(";") Then
                Dim eq As Integer = line.IndexOf("=")
                ' The split is at the first "=", so "a=b=c" gives name "a" and value "b=c".
                current.keys.Add(New INIKey With {.name = line.Substring(0, eq).Trim(), .value = line.Substring(eq + 1).Trim()})
            End If
        Next
    End Sub

    Public Sub SaveINI(ByVal fileName As String)
        Dim lines As New List(Of String)
        For Each s As INISection In m_Sections
            ' A blank line goes between sections but not before the first.
            If lines.Count > 0 Then lines.Add("")
            lines.Add("[" & s.name & "]")
            For Each k As INIKey In s.keys
                lines.Add(k.name & "=" & k.value)
            Next
        Next
        File.WriteAllLines(fileName, lines)
    End Sub

End Class
