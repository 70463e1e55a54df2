''' <summary>
''' Serializable holder for one path string, used as the element of Programma's path lists.
''' </summary>
<Serializable()> _
Public Class Path
  Private _Path As String
  Public Property Path() As String
    Get
      Return _Path
    End Get
    Set(ByVal value As String)
      _Path = value
    End Set
  End Property
End Class
