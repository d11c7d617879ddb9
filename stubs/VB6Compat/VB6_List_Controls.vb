' STAND-IN: a small replacement for the DriveListBox, DirListBox and FileListBox of
' Microsoft.VisualBasic.Compatibility.VB6, which can't be had here. Written from what the programs
' call: only those members, doing the real work on the machine's drives, folders and files.
Imports System.IO

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>A drop-down list of the machine's drives; Drive is the chosen one.</summary>
    Public Class DriveListBox
        Inherits System.Windows.Forms.ComboBox

        Public Sub New()
            DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            For Each wkDrive In DriveInfo.GetDrives()
                Items.Add(wkDrive.Name)
            Next
            If Items.Count > 0 Then SelectedIndex = 0
        End Sub

        Public Property Drive As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(value As String)
                SelectedIndex = Items.IndexOf(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The folders from the root down to Path (indexes -n .. -1, Path itself -1) followed by Path's
    ''' subfolders (indexes 0, 1, ...); a double click opens the chosen folder. It starts at the
    ''' current folder. DirListIndex is the chosen entry, -1 when none is chosen.
    ''' </summary>
    Public Class DirListBox
        Inherits System.Windows.Forms.ListBox

        Private ReadOnly wkUp_Dirs As New List(Of String)
        Private wkSub_Dirs As String() = {}

        Public Sub New()
            Path = Directory.GetCurrentDirectory()
        End Sub

        Public Property Path As String
            Get
                Return wkUp_Dirs(wkUp_Dirs.Count - 1)
            End Get
            Set(value As String)
                wkUp_Dirs.Clear()
                Dim wkDir = New DirectoryInfo(System.IO.Path.GetFullPath(value))
                While wkDir IsNot Nothing
                    wkUp_Dirs.Insert(0, wkDir.FullName)
                    wkDir = wkDir.Parent
                End While
                wkSub_Dirs = Directory.GetDirectories(Path)
                Array.Sort(wkSub_Dirs, StringComparer.OrdinalIgnoreCase)
                Items.Clear()
                For wkDepth = 0 To wkUp_Dirs.Count - 1
                    Items.Add(Space(2 * wkDepth) & If(wkDepth = 0, wkUp_Dirs(0), System.IO.Path.GetFileName(wkUp_Dirs(wkDepth))))
                Next
                For Each wkSub In wkSub_Dirs
                    Items.Add(Space(2 * wkUp_Dirs.Count) & System.IO.Path.GetFileName(wkSub))
                Next
            End Set
        End Property

        Public ReadOnly Property DirListIndex As Integer
            Get
                Return If(SelectedIndex < 0, -1, SelectedIndex - wkUp_Dirs.Count)
            End Get
        End Property

        ''' <summary>Index 0 and up: a subfolder; -1: Path; -2: its parent, and so on up to the root.</summary>
        Public ReadOnly Property DirList(wkIndex As Integer) As String
            Get
                If wkIndex >= 0 Then Return wkSub_Dirs(wkIndex)
                Return wkUp_Dirs(Math.Max(wkUp_Dirs.Count + wkIndex, 0))
            End Get
        End Property

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            Path = DirList(DirListIndex)
            MyBase.OnDoubleClick(e)
        End Sub
    End Class

    ''' <summary>The files of Path that match Pattern ("*.exe;*.lnk"); FileName is the chosen one.</summary>
    Public Class FileListBox
        Inherits System.Windows.Forms.ListBox

        Private wkPath As String = Directory.GetCurrentDirectory()
        Private wkPattern As String = "*.*"

        Public Sub New()
            Refresh_Files()
        End Sub

        Public Property Path As String
            Get
                Return wkPath
            End Get
            Set(value As String)
                wkPath = value
                Refresh_Files()
            End Set
        End Property

        Public Property Pattern As String
            Get
                Return wkPattern
            End Get
            Set(value As String)
                If value = wkPattern Then Return
                wkPattern = value
                Refresh_Files()
            End Set
        End Property

        Public ReadOnly Property FileName As String
            Get
                Return If(SelectedItem Is Nothing, "", CStr(SelectedItem))
            End Get
        End Property

        Private Sub Refresh_Files()
            Items.Clear()
            If Not Directory.Exists(wkPath) Then Return
            Dim wkNames As New List(Of String)
            For Each wkOne In wkPattern.Split(";"c)
                wkNames.AddRange(Directory.GetFiles(wkPath, wkOne.Trim()).Select(Function(f) System.IO.Path.GetFileName(f)))
            Next
            wkNames.Sort(StringComparer.OrdinalIgnoreCase)
            Items.AddRange(wkNames.Distinct().ToArray())
        End Sub
    End Class

End Namespace
