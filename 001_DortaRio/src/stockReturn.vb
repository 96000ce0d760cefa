''' <summary>
''' Contienen los retornos de una accion especifica.
''' </summary>
''' <remarks></remarks>
Public Class stockReturn

  ''' <summary>
  ''' One dated price bar: prices, volume and the period's change.
  ''' </summary>
  Public close As Double
  Public adjClose As Double
  Public open As Double
  Public high As Double
  Public Low As Double
  Public fecha As Date
  Public volume As Double
  Public change As Double


  Sub New(ByVal _close As Double, ByVal _adjClose As Double, ByVal _open As Double, _
            ByVal _high As Double, ByVal _low As Double, ByVal _fecha As Date, _
              ByVal _volume As Double, ByVal _change As Double)

    Me.close = _close
    Me.adjClose = _adjClose
    Me.open = _open
    Me.high = _high
    Me.Low = _low
    Me.fecha = _fecha
    Me.volume = _volume
    Me.change = _change

  End Sub

  ''' <summary>
  ''' Builds the bar from one query row; numeric columns go through SelbeNorUtils.dbNullToZero.
  ''' </summary>
  Sub New(ByVal dr As DataRow)

    ' close reads the column named in My.Resources.AdjClose, while adjClose reads the literal
    ' adj_close.
    Me.close = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr(My.Resources.AdjClose))
    Me.adjClose = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr("adj_close"))
    Me.open = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr("open_"))
    Me.high = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr("high"))
    Me.Low = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr("low"))
    ' fecha is assigned directly, so a DBNull date here throws an InvalidCastException.
    Me.fecha = dr("fecha")
    Me.volume = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr("volume"))
    Me.change = SelbeNorUtils.SelbeNorUtils.dbNullToZero(dr(My.Resources.returnString))

  End Sub

End Class
