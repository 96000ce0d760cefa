''' <summary>
''' Candle periods counted in minutes, so thirty days is 43200.
''' </summary>
Public Enum FXPeriodicity
  OneMinute = 1
  FiveMinutes = 5
  TenMinutes = 10
  ThirtyMinutes = 30
  SixtyMinutes = 60
  OneDay = 1440
  ThirtyDays = 60 * 24 * 30
  semanal1 = 60 * 24 * 7
  minuto1 = OneMinute
  hora1 = SixtyMinutes
  dia1 = OneDay
End Enum
