''' <summary>
''' Holds one line of the weekly summary table: a position number, a day label, chargeable,
''' non-chargeable and total time and units as preformatted strings, and a numeric amount.
''' WeeklySummaryReport creates eight of these, numbered 0 to 6 for Sunday to Saturday and 7 for the
''' total, and fills them in SetWeeklySummary. Each property only stores and returns its backing
''' field, with no checks.
''' </summary>
Public Class WeeklyReportRow

  Private _number As Long
  Private _day As String

  Private _chargeable As String
  Private _nonchargeable As String
  Private _totaltime As String
  Private _units As String
  Private _amount As Single

  Public Property number() As Long
    Get
      Return _number
    End Get
    Set(ByVal value As Long)
      _number = value
    End Set
  End Property

  Public Property day() As String
    Get
      Return _day
    End Get
    Set(ByVal value As String)
      _day = value
    End Set
  End Property

  Public Property chargeable() As String
    Get
      Return _chargeable
    End Get
    Set(ByVal value As String)
      _chargeable = value
    End Set
  End Property

  Public Property nonchargeable() As String
    Get
      Return _nonchargeable
    End Get
    Set(ByVal value As String)
      _nonchargeable = value
    End Set
  End Property

  Public Property totaltime() As String
    Get
      Return _totaltime
    End Get
    Set(ByVal value As String)
      _totaltime = value
    End Set
  End Property

  Public Property units() As String
    Get
      Return _units
    End Get
    Set(ByVal value As String)
      _units = value
    End Set
  End Property

  Public Property amount() As Single
    Get
      Return _amount
    End Get
    Set(ByVal value As Single)
      _amount = value
    End Set
  End Property

End Class
