''' <summary>
''' Wraps one INIFile that is loaded in the constructor. Every change made through this class is
''' saved back to the same file name.
''' </summary>
Public Class IniReader

    Private m_Filename As String
    Private m_INIFile As INIFile

    ' * CONSTRUCTOR
    Sub New(ByVal file As String)
        m_Filename = file

        m_INIFile = New INIFile()
        ' Every read uses the copy loaded once here; this class never reads the file again.
        m_INIFile.LoadINI(m_Filename)
    End Sub

#Region "READ"

    ' * Read integer value from INI. file
    ' * Returns:
    ' defVal if the Key does not exist.
    Public Function ReadInteger(ByVal Section As String, ByVal Key As String, ByVal defVal As Integer) As Integer
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                ' Val reads the leading number and ignores the rest, so "12px" gives 12, and empty
                ' or non-numeric text gives 0 rather than defVal. The Double result is rounded
                ' into an Integer, so "2.5" gives 2 and "3.5" gives 4. Values outside the Integer
                ' range throw OverflowException.
                Return Val(m_INIFile.GetSection(Section).GetKey(Key).value)
            Else
                Return defVal
            End If
        Else
            Return defVal
        End If
    End Function

    ' * Read string value from INI. file
    ' * Returns: defVal if the section or key does not exist
    Public Function ReadString(ByVal Section As String, ByVal Key As String, ByVal defVal As String) As String
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                ' A key that exists with empty text returns that empty text; defVal is used only
                ' when the section or key is missing.
                Return m_INIFile.GetSection(Section).GetKey(Key).value
            Else
                Return defVal
            End If
        Else
            Return defVal
        End If
    End Function

    ' * Read string value from INI. file
    ' * Returns: empty string if the section does not exist,
    ' key does not exist or if key contains an empty string
    Public Function ReadString(ByVal Section As String, ByVal Key As String) As String
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                Return m_INIFile.GetSection(Section).GetKey(Key).value
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function


    ' * Read Boolean value
    ' returns defVal:
    ' if the Section or Key does not exist
    Function ReadBoolean(ByVal Section As String, ByVal Key As String, ByVal defVal As Boolean) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                ' Boolean.Parse accepts only True or False, in any case and with surrounding
                ' spaces. Other text such as 1 or yes throws FormatException instead of returning
                ' defVal.
                Return Boolean.Parse(m_INIFile.GetSection(Section).GetKey(Key).value)
            Else
                Return defVal
            End If
        Else
            Return defVal
        End If
    End Function

#End Region

#Region "WRITE"

    ' * Write data
    ' if the key name already exists > modify
    ' if the key name does not exist > add it
    ' returns False if the key didn't exist and was added.
    ' returns True if the key existed and was modified.
    Public Function Write(ByVal Section As String, ByVal Key As String, ByVal value As Integer) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                ' Each successful write saves at once, so a batch of writes means one save per
                ' call.
                m_INIFile.SaveINI(m_Filename)
                Return True
            Else
                m_INIFile.GetSection(Section).AddKey(Key)
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return False
            End If
        Else
            ' Write data
            ' if the section name already exists > modify
            ' if the section name does not exist > add it
            ' in both cases, The KEY+VALUE combination will be CREATED
            m_INIFile.AddSection(Section)
            ' This branch is reached only when the section was missing, so the key is always new
            ' and the result is always False.
            m_INIFile.GetSection(Section).AddKey(Key)
            m_INIFile.GetSection(Section).GetKey(Key).value = value
            m_INIFile.SaveINI(m_Filename)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Changes only a key that already exists. A missing section or key stays missing, nothing is
    ''' saved, and False is returned.
    ''' </summary>
    Public Function Write_NoNew(ByVal Section As String, ByVal Key As String, ByVal value As Integer) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ' Write data
    ' if the key name already exists > modify
    ' if the key name does not exist > add it
    ' returns False if the key didn't exist and was added.
    ' returns True if the key existed and was modified.
    Public Function Write(ByVal Section As String, ByVal Key As String, ByVal value As String) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return True
            Else
                m_INIFile.GetSection(Section).AddKey(Key)
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return False
            End If
        Else
            ' Write data
            ' if the section name already exists > modify
            ' if the section name does not exist > add it
            ' in both cases, The KEY+VALUE combination will be CREATED
            m_INIFile.AddSection(Section)
            m_INIFile.GetSection(Section).AddKey(Key)
            m_INIFile.GetSection(Section).GetKey(Key).value = value
            m_INIFile.SaveINI(m_Filename)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same rule as the Integer overload: a section or key is never created here.
    ''' </summary>
    Public Function Write_NoNew(ByVal Section As String, ByVal Key As String, ByVal value As String) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Function Write(ByVal Section As String, ByVal Key As String, ByVal value As Boolean) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return True
            Else
                m_INIFile.GetSection(Section).AddKey(Key)
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return False
            End If
        Else
            ' Write data
            ' if the section name already exists > modify
            ' if the section name does not exist > add it
            ' in both cases, The KEY+VALUE combination will be CREATED
            m_INIFile.AddSection(Section)
            m_INIFile.GetSection(Section).AddKey(Key)
            m_INIFile.GetSection(Section).GetKey(Key).value = value
            m_INIFile.SaveINI(m_Filename)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same rule as the Integer overload: a section or key is never created here.
    ''' </summary>
    Public Function Write_NoNew(ByVal Section As String, ByVal Key As String, ByVal value As Boolean) As Boolean
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                m_INIFile.GetSection(Section).GetKey(Key).value = value
                m_INIFile.SaveINI(m_Filename)
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region

    ' * DELETE key
    ' * Delete a key (and its associated value)
    Function DeleteKey(ByVal Section As String, ByVal Key As String) As Boolean
        ' Returns False without saving when the section or the key is missing.
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            If m_INIFile.GetSection(Section).GetKey(Key) Is Nothing = False Then
                ' The save runs whatever RemoveKey returns, and that result is passed back to the
                ' caller.
                Dim ret As Boolean = m_INIFile.GetSection(Section).RemoveKey(Key)
                m_INIFile.SaveINI(m_Filename)
                Return ret
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ' * DELETE section
    ' * Delete a section (the section name, its keys...)
    Function DeleteSection(ByVal Section As String) As Boolean
        ' Returns False without saving when the section is missing.
        If m_INIFile.GetSection(Section) Is Nothing = False Then
            Dim ret As Boolean = m_INIFile.RemoveSection(Section)
            m_INIFile.SaveINI(m_Filename)
            Return ret
        Else
            Return False
        End If
    End Function

    Public Function GetSections() As INIFile.INISection()
        Return m_INIFile.sections
    End Function

    Public Function SectionExists(ByVal section As String) As Boolean
        If m_INIFile.GetSection(section) Is Nothing = True Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
