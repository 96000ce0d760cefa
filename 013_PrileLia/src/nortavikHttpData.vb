Public Interface nortavikHttpData
    Sub getData(ByVal ticker As String, ByVal key As String)

    ''' <summary>
    ''' Values are Doubles, unlike the string results of NortavikHttpValuation.
    ''' </summary>
    Function getPrice(ByVal key As String) As Double

    ''' <summary>
    ''' NortavikHttpValuation.getPE takes the same parameter but returns String, so a class
    ''' implementing both needs a differently named method for one of them.
    ''' </summary>
    Function getPE(ByVal key As String) As Double

    Function get52wMax(ByVal key As String) As Double

    Function get52wMin(ByVal key As String) As Double

    Function getPrevClose(ByVal key As String) As Double
    Function getOpen(ByVal key As String) As Double
    Function getVolume(ByVal key As String) As Double
    Function getVolumeAverage(ByVal key As String) As Double
    Function getDayRangeMax(ByVal key As String) As Double
    Function getDayRangeMin(ByVal key As String) As Double
    Function getChange(ByVal key As String) As Double


End Interface
