''' <summary>
''' No handlers are attached to these controls in this class.
''' </summary>
Public Class SMSPhoneList

End Class
