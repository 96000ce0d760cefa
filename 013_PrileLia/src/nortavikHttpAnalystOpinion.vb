''' <summary>
''' getAnalystData takes a ticker and a key. Five getters take only the key and return target price
''' statistics and the mean recommendation as single Strings.
''' </summary>
Public Interface nortavikHttpAnalystOpinion

    Sub getAnalystData(ByVal ticker As String, ByVal key As String)

    Function getMeanTarget(ByVal key As String) As String
    Function getMedianTarget(ByVal key As String) As String
    Function getHighTarget(ByVal key As String) As String
    Function getLowTarget(ByVal key As String) As String
    Function getMeanRecommendation(ByVal key As String) As String

End Interface
