''' <summary>
''' Serializable container that holds a list of Programma entries together with a timestamp and a
''' string. The list starts empty rather than Nothing, so callers can add entries at once, though
''' the setter can replace it with any list.
''' </summary>
<Serializable()> _
Public Class Def

  Private _Programmas As New List(Of Programma)
  Public Property Programmas() As List(Of Programma)
    Get
      Return _Programmas
    End Get
    Set(ByVal value As List(Of Programma))
      _Programmas = value
    End Set
  End Property

  Private _DefTime As DateTime
  Public Property DefTime() As DateTime
    Get
      Return _DefTime
    End Get
    Set(ByVal value As DateTime)
      _DefTime = value
    End Set
  End Property

  Private _Def As String
  Public Property Def() As String
    Get
      Return _Def
    End Get
    Set(ByVal value As String)
      _Def = value
    End Set
  End Property

End Class
