''' <summary>
''' Serializable pair of a path string and a value string, used in Programma's registry value list.
''' The two-argument constructor sets both, while the empty constructor leaves both Nothing.
''' </summary>
<Serializable()> _
Public Class RegValuePath
  Private _Path As String
  Public Property Path() As String
    Get
      Return _Path
    End Get
    Set(ByVal value As String)
      _Path = value
    End Set
  End Property

  Private _Value As String
  Public Property Value() As String
    Get
      Return _Value
    End Get
    Set(ByVal value As String)
      _Value = value
    End Set
  End Property

  Public Sub New()
  End Sub

  Public Sub New(ByVal Path As String, ByVal Value As String)
    _Path = Path
    _Value = Value
  End Sub

End Class
