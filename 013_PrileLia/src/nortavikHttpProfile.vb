''' <summary>
''' getDataProfile takes a ticker and a key. getName, getSector and getIndustry return String, while
''' getEmployees returns Integer.
''' </summary>
Public Interface nortavikHttpProfile


    Sub getDataProfile(ByVal ticker As String, ByVal key As String)


    Function getName(ByVal key As String) As String

    Function getSector(ByVal key As String) As String

    Function getIndustry(ByVal key As String) As String

    Function getEmployees(ByVal key As String) As Integer
End Interface
