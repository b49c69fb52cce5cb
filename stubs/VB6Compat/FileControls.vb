' Stand-in for the VB6 compatibility library's file, folder and drive lists. Paths are handed out
' in Windows form, with backslashes (on Linux rooted at "\", e.g. \tmp\bc\data); a path that
' doesn't exist leaves a list empty.
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Friend Module PathForm

        ''' <summary>Backslashes, no doubled or trailing ones (a root such as "\" or "C:\" keeps its own).</summary>
        Public Function WindowsForm(ByVal strPath As String) As String
            strPath = If(strPath, "").Replace("/"c, "\"c)
            Do While strPath.Contains("\\")
                strPath = strPath.Replace("\\", "\")
            Loop
            If strPath.Length > 1 AndAlso Not strPath.EndsWith(":\") Then strPath = strPath.TrimEnd("\"c)
            Return strPath
        End Function

        Public Function NativeForm(ByVal strPath As String) As String
            Return strPath.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>The names of the entries under a folder, sorted; none where it can't be read.</summary>
        Public Function ListNames(ByVal strPath As String, ByVal blnFolders As Boolean, ByVal strPattern As String) As String()
            Try
                Dim strEntries() As String
                If blnFolders Then
                    strEntries = System.IO.Directory.GetDirectories(NativeForm(strPath))
                Else
                    strEntries = System.IO.Directory.GetFiles(NativeForm(strPath), strPattern)
                End If
                For i As Integer = 0 To strEntries.Length - 1
                    strEntries(i) = System.IO.Path.GetFileName(strEntries(i))
                Next
                System.Array.Sort(strEntries, System.StringComparer.OrdinalIgnoreCase)
                Return strEntries
            Catch
                Return New String() {}
            End Try
        End Function

    End Module

    Public Class FileListBox
        Inherits ListBox

        Private m_Path As String = ""
        Private m_Pattern As String = "*.*"

        Public Property Path() As String
            Get
                Return m_Path
            End Get
            Set(ByVal Value As String)
                m_Path = WindowsForm(Value)
                Refill()
            End Set
        End Property

        Public Property Pattern() As String
            Get
                Return m_Pattern
            End Get
            Set(ByVal Value As String)
                m_Pattern = Value
                Refill()
            End Set
        End Property

        Private Sub Refill()
            Items.Clear()
            Items.AddRange(ListNames(m_Path, False, m_Pattern))
        End Sub

    End Class

    Public Class DirListBox
        Inherits ListBox

        Private m_Path As String = ""

        Public Event Change As System.EventHandler

        ''' <summary>Lists the folders under Path and raises Change.</summary>
        Public Property Path() As String
            Get
                Return m_Path
            End Get
            Set(ByVal Value As String)
                m_Path = WindowsForm(Value)
                Items.Clear()
                Items.AddRange(ListNames(m_Path, True, Nothing))
                RaiseEvent Change(Me, System.EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The selected folder's index; -1, nothing selected, stands for Path itself.</summary>
        Public ReadOnly Property DirListIndex() As Integer
            Get
                Return SelectedIndex
            End Get
        End Property

        Public ReadOnly Property DirList(ByVal Index As Integer) As String
            Get
                If Index < 0 Then Return m_Path
                Return WindowsForm(m_Path & "\" & CStr(Items(Index)))
            End Get
        End Property

        ''' <summary>A double-click opens the selected folder.</summary>
        Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
            If SelectedIndex >= 0 Then Path = DirList(SelectedIndex)
            MyBase.OnDoubleClick(e)
        End Sub

    End Class

    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            For Each strDrive As String In System.Environment.GetLogicalDrives()
                Items.Add(WindowsForm(strDrive))
            Next
        End Sub

        ''' <summary>Setting a path selects the drive that holds it (the longest root it starts with), or none.</summary>
        Public Property Drive() As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(ByVal Value As String)
                Dim strPath As String = WindowsForm(Value)
                Dim strBest As String = Nothing
                For Each strDrive As String In Items
                    If strPath.StartsWith(strDrive, System.StringComparison.OrdinalIgnoreCase) AndAlso (strBest Is Nothing OrElse strDrive.Length > strBest.Length) Then strBest = strDrive
                Next
                If strBest Is Nothing Then SelectedIndex = -1 Else SelectedItem = strBest
            End Set
        End Property

    End Class

End Namespace
