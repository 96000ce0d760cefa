''' <summary>
''' Holds one action (buy, sell, SMS, mail or sound) with its ticker, quantity and commission, and
''' turns it into display text and an image path. The string constructor maps its operation text
''' through getTypeByString, then chains to the typed constructor. getEnglishDescription starts from
''' getStrType's verb and appends quantity, ticker and commission for buy or sell, the phone number
''' for SMS, or the address for mail. No constructor sets phoneNumber, mail or oper, so callers must
''' assign them before asking for SMS or mail text.
''' </summary>
Public Class NortavikAction
    Public ticker As String
    Public cant As Double
    Public comision As Double
    Public operation As NortavikActionType
    Public phoneNumber As String
    Public mail As String
    Public oper As NortavikOperation


    Public Sub New(_ticker As String, _cant As Double, _operation As NortavikActionType, _comision As Double)
        Me.ticker = _ticker
        Me.cant = _cant
        Me.operation = _operation
        Me.comision = _comision
    End Sub

    Public Sub New(_ticker As String, _cant As Double, _operation As String, _comision As Double)
        Me.New(_ticker, _cant, getTypeByString(_operation), _comision)
    End Sub

    Public Shared Function getTypeByString(strType As String) As NortavikActionType
        ' Matching ignores case, so "BUY" and "Buy" both give buy. Any other text matches no Case
        ' and the function returns the enum's default value. A Nothing argument fails here on
        ' ToLower.
        Dim st As String = strType.ToLower
        Select Case st
            Case "buy"
                Return NortavikActionType.buy
            Case "sell"
                Return NortavikActionType.sell
            Case "sms"
                Return NortavikActionType.sms
            Case "sound"
                Return NortavikActionType.sound
            Case "mail"
                Return NortavikActionType.mail
        End Select
    End Function


    ''' <summary>
    ''' The paths are relative, under biblioteca. A value outside the five known types yields an
    ''' empty string.
    ''' </summary>
    Public Shared Function getImageByActionType(type As NortavikActionType) As String
        Select Case type
            Case NortavikActionType.buy
                Return "biblioteca/accionBuy.png"
            Case NortavikActionType.sell
                Return "biblioteca/accionSell.png"
            Case NortavikActionType.mail
                Return "biblioteca/accionMail.png"
            Case NortavikActionType.sms
                Return "biblioteca/accionSMS.png"
            Case NortavikActionType.sound
                Return "biblioteca/accionSound.png"
            Case Else
                Return String.Empty
        End Select
    End Function

    Public Function getEnglishDescription() As String
        Dim strAction As String = Me.getStrType
        Dim isBuyOrSell As Boolean = Me.operation = NortavikActionType.buy
        ' Buy and sell both take this branch. For example, buying 10 of XYZ with commission 5
        ' gives "Comprar 10 acciones de XYZ cuando te cobren 5", followed by the table string.
        If isBuyOrSell Or Me.operation = NortavikActionType.sell Then
            strAction = strAction & " " & cant & " acciones de " & ticker & " cuando te cobren " & comision & StringTable.z(523060136)
        End If
        If Me.operation = NortavikActionType.sms Then
            strAction = strAction & " al numero " & phoneNumber
        End If
        If Me.operation = NortavikActionType.mail Then
            strAction = strAction & " al e-mail " & mail
        End If
        Return strAction
    End Function

    Public Function getStrType() As String
        Select Case Me.operation
            Case NortavikActionType.buy
                Return "Comprar"
            Case NortavikActionType.sell
                Return "Vender"
            Case NortavikActionType.mail
                Return "Enviar mail a"
            Case NortavikActionType.sms
                Return "Enviar SMS a"
            Case NortavikActionType.sound
                Return "Reproducir sonido"
            Case Else
                Return String.Empty
        End Select
    End Function
End Class
