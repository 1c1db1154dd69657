' OzFileLB: list box showing the files of a folder that have one of the given extensions.
Imports System.IO

Namespace Global.OzFileLB

    ''' <summary>
    ''' List box of the file names (no folder) in OzDirectory whose extension is in OzExtensions,
    ''' sorted by name.
    ''' </summary>
    Public Class OzFileLB
        Inherits ListBox

        Private _Directory As String
        Private _Extensions() As String

        ''' <summary>Folder whose files are listed; setting it refreshes the list.</summary>
        Public Property OzDirectory As String
            Get
                Return _Directory
            End Get
            Set(ByVal value As String)
                _Directory = value
                _Fill()
            End Set
        End Property

        ''' <summary>Extensions to list, e.g. {".mp3", ".wav"}; setting it refreshes the list.</summary>
        Public Property OzExtensions As String()
            Get
                Return _Extensions
            End Get
            Set(ByVal value As String())
                _Extensions = value
                _Fill()
            End Set
        End Property

        ''' <summary>Files only (stored only).</summary>
        Public Property OzFileOnly As Boolean
        ''' <summary>Folders only (stored only).</summary>
        Public Property OzFolderOnly As Boolean
        ''' <summary>Zip support (stored only).</summary>
        Public Property OzEnableZip As Boolean
        ''' <summary>Selected index (stored only).</summary>
        Public Property OzSelectedIndex As Integer
        ''' <summary>Selected item (stored only).</summary>
        Public Property OzSelectedItem As String
        ''' <summary>Sort by extension (stored only).</summary>
        Public Property OzSortByExtension As Boolean
        ''' <summary>Sort by name (stored only).</summary>
        Public Property OzSortByName As Boolean

        ''' <summary>
        ''' Refills the items; no folder, a missing folder or no extensions give an empty list.
        ''' </summary>
        Private Sub _Fill()
            Items.Clear()
            If String.IsNullOrEmpty(_Directory) OrElse _Extensions Is Nothing OrElse
                Not Directory.Exists(_Directory) Then Exit Sub
            Dim _Names As New List(Of String)
            For Each _File As String In Directory.GetFiles(_Directory)
                Dim _Ext As String = Path.GetExtension(_File)
                If Array.Exists(_Extensions, Function(_X) String.Equals(_X, _Ext, StringComparison.OrdinalIgnoreCase)) Then
                    _Names.Add(Path.GetFileName(_File))
                End If
            Next
            _Names.Sort(StringComparer.OrdinalIgnoreCase)
            Items.AddRange(_Names.ToArray)
        End Sub

    End Class

End Namespace
