' Abstract base for a financial instrument. Subclasses price cashflows, and this base builds
' payoff curves and assigns each instrument a drawing pen. getAllCashflows evaluates getCashflow
' at every point from getPointsToEvaluate. definirColor picks the pen and position from a count.
' The shared factory maps type codes 1 to 3 onto stock, Bono and Derivado.
Imports SelbeNorUtils
Imports System.Drawing
Public MustInherit Class instrumento
    Public _long As Boolean
    Public ticker As String
    Public autogenerado As Boolean = False
    Public position As Byte
    Public color As Pen
    ''' <summary>011 draws the underlying's price for ACCION, which only a Derivado (code 0) has.</summary>
    Public Enum INSTRUMENT_TYPES
        ACCION = 0
    End Enum
    Public Function getPen() As Pen
        Return color
    End Function
    Public MustOverride Function getCashflow(ByVal price As Double, Optional ByVal payoff As Boolean = False, Optional ByVal noContract As Boolean = False) As Double
    Public MustOverride Function getCashflowNow(Optional ByVal payoff As Boolean = False) As Double
    Public MustOverride Function getInstrumentType() As String
    Public MustOverride Function getInstrumentTypeCode() As Integer
    Public MustOverride Function getInstrumentReference() As String


    Public MustOverride Function getPointsToEvaluate() As ArrayList
    Public MustOverride Function costoInicial() As Double

    Public MustOverride Function getValueOfVariable(ByVal var As TEIVariable, Optional ByVal parameters As ArrayList = Nothing) As Double

    ''' <summary>
    ''' CByte throws an OverflowException for a count outside 0 to 255.
    ''' </summary>
    Public Sub New(ByVal count As Integer)
        definirColor(CByte((count)))
    End Sub

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Builds one PointF per evaluation point: X is the price and Y is its cashflow. Both are
    ''' narrowed to single precision.
    ''' </summary>
    Public Overridable Function getAllCashflows(Optional ByVal payoff As Boolean = False) As ArrayList
        Dim result As New ArrayList
        For Each x As Double In getPointsToEvaluate()
            Dim p As New PointF
            p.X = x
            p.Y = getCashflow(p.X, payoff)
            result.Add(p)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Counts 1 to 10 get fixed colours. Any other count gets a random colour whose channels CInt
    ''' rounds into 0 to 255. Randomize reseeds from the timer on each call. The count is also
    ''' stored as position.
    ''' </summary>
    Public Sub definirColor(ByVal count As Byte)
        Randomize()
        Dim theColor As System.Drawing.Color
        Select Case count
            Case 1
                theColor = System.Drawing.Color.Blue
            Case 2
                theColor = System.Drawing.Color.Gold
            Case 3
                theColor = System.Drawing.Color.Firebrick
            Case 4
                theColor = System.Drawing.Color.RosyBrown
            Case 5
                theColor = System.Drawing.Color.Navy
            Case 6
                theColor = System.Drawing.Color.DarkMagenta
            Case 7
                theColor = System.Drawing.Color.PaleVioletRed
            Case 8
                theColor = System.Drawing.Color.FromArgb(170, 170, 170)
            Case 9
                theColor = System.Drawing.Color.FromArgb(180, 180, 180)
            Case 10
                theColor = System.Drawing.Color.FromArgb(190, 190, 190)

            Case Else
                theColor = System.Drawing.Color.FromArgb(CInt(Rnd() * 255), CInt(Rnd() * 255), CInt(Rnd() * 255))
        End Select

        Dim thePen = New Pen(theColor)
        thePen.Width = 2
        color = thePen
        position = count

    End Sub

    ''' <summary>
    ''' Type 1 sets the ticker on a new stock, 2 sets a Bono's price and 3 sets a Derivado's prima.
    ''' Any other code returns Nothing.
    ''' </summary>
    Public Shared Function getInstrumentByInstrumentType(ByVal type As Byte, ByVal ticker As String, ByVal price As Double)
        Dim newInstrumento As Object = Nothing
        Select Case type
            Case 1
                newInstrumento = New stock
                CType(newInstrumento, stock).ticker = ticker
            Case 2
                newInstrumento = New Bono(ticker)
                CType(newInstrumento, Bono).price = price
            Case 3
                newInstrumento = New Derivado(ticker)
                CType(newInstrumento, Derivado).prima = price
        End Select
        Return newInstrumento
    End Function
End Class
