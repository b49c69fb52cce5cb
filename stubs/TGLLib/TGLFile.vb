' Stand-in for TGLLib, the library for the game's string tables (.TGL), which can't be had here.
' The game's binary format is not recreated: a table is plain UTF-8 text, one entry a line,
'     Name<TAB>Data<TAB>MediaFilename
' (MediaFilename may be left out; blank lines are skipped; names, data and media names hold no
' tab or line break).

Public Class TGLString
    Public Property Name As String
    Public Property Data As String
    Public Property MediaFilename As String
End Class

Public Class TGLStrings

    Private ReadOnly m_Strings As New System.Collections.Generic.List(Of TGLString)

    Friend ReadOnly Property All As System.Collections.Generic.List(Of TGLString)
        Get
            Return m_Strings
        End Get
    End Property

    ''' <summary>The entry of that name, or Nothing when there is none.</summary>
    Public Function Lookup(ByVal Name As String) As TGLString
        Return m_Strings.Find(Function(s) s.Name = Name)
    End Function

    Public Sub Add(ByVal Name As String, ByVal Data As String, ByVal MediaFilename As String)
        m_Strings.Add(New TGLString With {.Name = Name, .Data = Data, .MediaFilename = MediaFilename})
    End Sub

    Public Sub Remove(ByVal Name As String)
        m_Strings.RemoveAll(Function(s) s.Name = Name)
    End Sub

End Class

Public Class TGLFile

    Public Property Filename As String
    Public ReadOnly Property Strings As New TGLStrings

    ''' <summary>Reads the table in Filename; throws when it can't be read.</summary>
    Public Sub Load()
        Strings.All.Clear()
        For Each strLine As String In System.IO.File.ReadAllLines(Filename, System.Text.Encoding.UTF8)
            If strLine.Trim() <> "" Then
                Dim strFields() As String = strLine.Split(ControlChars.Tab)
                Strings.Add(strFields(0), If(strFields.Length > 1, strFields(1), ""), If(strFields.Length > 2, strFields(2), ""))
            End If
        Next
    End Sub

    ''' <summary>Writes the table to Path.</summary>
    Public Sub Update(ByVal Path As String)
        Dim strLines As New System.Collections.Generic.List(Of String)
        For Each s As TGLString In Strings.All
            strLines.Add(s.Name & ControlChars.Tab & s.Data & ControlChars.Tab & s.MediaFilename)
        Next
        System.IO.File.WriteAllLines(Path, strLines, New System.Text.UTF8Encoding(False))
    End Sub

End Class
