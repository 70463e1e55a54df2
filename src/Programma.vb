''' <summary>
''' Serializable record that gathers, under one title, the registry paths and file-system paths
''' belonging to a program. Every registry tree, empty key, directory, program-files directory,
''' empty directory and file is wrapped in a Path. Registry values instead use RegValuePath, which
''' pairs a path with a value string. Each list starts out empty, so a fresh instance can be filled
''' with Add without null checks, but the setters accept any list, including Nothing. The
''' constructor that takes a title sets only the title and leaves every list empty, and the
''' parameterless constructor leaves the title Nothing.
''' </summary>
<Serializable()> _
Public Class Programma

  Private _Title As String
  Public Property Title() As String
    Get
      Return _Title
    End Get
    Set(ByVal value As String)
      _Title = value
    End Set
  End Property

  Private _RegTrees As New List(Of Path)
  Public Property RegTrees() As List(Of Path)
    Get
      Return _RegTrees
    End Get
    Set(ByVal value As List(Of Path))
      _RegTrees = value
    End Set
  End Property

  Private _RegValues As New List(Of RegValuePath)
  Public Property RegValues() As List(Of RegValuePath)
    Get
      Return _RegValues
    End Get
    Set(ByVal value As List(Of RegValuePath))
      _RegValues = value
    End Set
  End Property

  Private _EmptyRegKeys As New List(Of Path)
  Public Property EmptyRegKeys() As List(Of Path)
    Get
      Return _EmptyRegKeys
    End Get
    Set(ByVal value As List(Of Path))
      _EmptyRegKeys = value
    End Set
  End Property

  Private _Dirs As New List(Of Path)
  Public Property Dirs() As List(Of Path)
    Get
      Return _Dirs
    End Get
    Set(ByVal value As List(Of Path))
      _Dirs = value
    End Set
  End Property

  Private _ProgramFilesDirs As New List(Of Path)
  Public Property ProgramFilesDirs() As List(Of Path)
    Get
      Return _ProgramFilesDirs
    End Get
    Set(ByVal value As List(Of Path))
      _ProgramFilesDirs = value
    End Set
  End Property

  Private _EmptyDirs As New List(Of Path)
  Public Property EmptyDirs() As List(Of Path)
    Get
      Return _EmptyDirs
    End Get
    Set(ByVal value As List(Of Path))
      _EmptyDirs = value
    End Set
  End Property

  Private _Files As New List(Of Path)
  Public Property Files() As List(Of Path)
    Get
      Return _Files
    End Get
    Set(ByVal value As List(Of Path))
      _Files = value
    End Set
  End Property

  Public Sub New()

  End Sub

  Public Sub New(ByVal Title As String)
    _Title = Title
  End Sub

End Class
