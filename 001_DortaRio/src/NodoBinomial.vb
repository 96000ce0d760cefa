''' <summary>
''' Builds and values a recombining binomial price tree. Each node's constructor first creates its
''' up and down children, adds them to the shared list Broker.binomialNodes, and reuses an existing
''' node when getNodeByCode finds one with the same price at the same level. Values flow backward:
''' leaves take the derivative's cash flow, and inner nodes discount the risk-neutral average of
''' their children, with optional early exercise for American nodes. A barrier, when given, is
''' passed to every child and zeroes any node priced below its limit. delta and bond record the
''' replicating position at each inner node.
''' </summary>
Public Class NodoBinomial

    Public SpotPrice As Double
    Public NodeValue As Double
    Public ejercido As Boolean = False
    Public Fejercido As Double
    Public americano As Boolean = True
    Public delta As Double
    Public bond As Double
    ''' <summary>
    ''' code and levelCode are the price and level that getNodeByCode matches on, letting paths
    ''' share nodes.
    ''' </summary>
    Public code As Double
    Public levelCode As Integer
    Public DownFactor As Double
    Public UpFactor As Double
    ''' <summary>
    ''' This flag is set when the price is below the barrier limit; such a node is worth 0 and is
    ''' never marked exercised.
    ''' </summary>
    Public barreraActiva As Boolean = False
    Public subNodoUpIndex As Integer
    Public subNodoDownIndex As Integer
    Const NODO_ASCENDENTE As String = "u", NODO_DESCENDENTE As String = "d"
    ' The names 011 draws with.
    Public ReadOnly Property F As Double
        Get
            Return NodeValue
        End Get
    End Property
    Public ReadOnly Property S As Double
        Get
            Return SpotPrice
        End Get
    End Property
    Public ReadOnly Property _u As Double
        Get
            Return UpFactor
        End Get
    End Property
    Public ReadOnly Property _d As Double
        Get
            Return DownFactor
        End Get
    End Property

    ''' <summary>
    ''' A parentS of -1 marks the root, and a nonzero strikeInicial then replaces der.subyacente.
    ''' der is late bound: a Derivado, whose getCashflow(spot, True, True) is the exercise value.
    ''' </summary>
    Public Sub New(ByVal parentsOfMe As String, ByVal whoIam As String, ByVal pAmericano As Boolean, ByVal pNivel As Integer, ByRef der As Object, ByVal ud As Double, ByVal u As Double, ByVal d As Double, ByVal r As Double, ByVal t As Double, ByVal parentS As Double, Optional ByVal strikeInicial As Double = 0, Optional ByVal barrera As binomialBarrier = Nothing, Optional ByVal situacionBarrera As barrierSituation = Nothing)

        americano = pAmericano

        UpFactor = u
        DownFactor = d
        Dim nivel As Integer
        If parentS = -1 Then
            If strikeInicial <> 0 Then ' se usa para determinar que estoy creando el nodo raiz
                SpotPrice = strikeInicial

            Else
                SpotPrice = der.subyacente
            End If
            nivel = pNivel
        Else
            ' A child's price is the parent's price × ud, the factor its parent passed, and the
            ' child sits one level below the parent.
            SpotPrice = parentS * ud
            nivel = pNivel - 1

        End If
        code = SpotPrice
        levelCode = nivel

        Dim dentroBarrera As Boolean = (Not barrera Is Nothing AndAlso (barrera._in And barrera._up))
        ' Level 0 is the expiry layer; any higher level builds its children at nivel - 1 before
        ' valuing itself.
        If (nivel > 0) Then
            'ver si no existe
            Dim ns1 = getNodeByCode(SpotPrice * u, nivel - 1)
            Dim nsUp, nsDw As NodoBinomial

            ' A child joins the list only after its constructor has built its whole subtree. The
            ' down child's up branch (S × d × u) therefore finds the up child's node S × u × d
            ' already present and reuses it.
            If ns1 Is Nothing Then
                Broker.binomialNodes.Add(New NodoBinomial(parentsOfMe & whoIam, NODO_ASCENDENTE, americano, nivel, der, u, u, d, r, t, SpotPrice, 0, barrera, Nothing))
                ns1 = getNodeByCode(SpotPrice * u, nivel - 1)
            End If
            nsUp = ns1

            ns1 = getNodeByCode(SpotPrice * d, nivel - 1)

            If ns1 Is Nothing Then
                subNodoDownIndex = Broker.binomialNodes.Count
                Broker.binomialNodes.Add(New NodoBinomial(parentsOfMe & whoIam, NODO_DESCENDENTE, americano, nivel, der, d, u, d, r, t, SpotPrice, 0, barrera, Nothing))
                ns1 = getNodeByCode(SpotPrice * d, nivel - 1)
            End If
            nsDw = ns1


            'si nace el nodo atravesado por la barrera, entonces NodeValue=0
            Dim q As Double = (r - d) / (u - d)
            If Not barrera Is Nothing AndAlso SpotPrice < barrera.limit Then
                NodeValue = 0
                barreraActiva = True
            Else
                NodeValue = (q * nsUp.NodeValue + (1 - q) * nsDw.NodeValue) / r
            End If

            ' delta units of the underlying plus bond reproduce both children's values. For
            ' example, values 10 and 0 at prices 110 and 90 give delta 0.5 and bond (10 − 55) / r.
            delta = (nsUp.NodeValue - nsDw.NodeValue) / (nsUp.SpotPrice - nsDw.SpotPrice)
            bond = (nsUp.NodeValue - (nsUp.SpotPrice * delta)) / r
            If pAmericano AndAlso Not barreraActiva Then
                Dim ValorEjercer As Double = der.getCashflow(SpotPrice, True, True)

                ' Exercise replaces the value only when it pays more, and a knocked-out node stays
                ' at 0. Fejercido keeps the exercise value either way.
                If NodeValue < ValorEjercer Then
                    ejercido = True
                    NodeValue = ValorEjercer

                End If
                Fejercido = ValorEjercer
            End If
            nsUp.Finalize()
            nsDw.Finalize()
            nsDw = Nothing
            nsUp = Nothing
        Else

            ' At expiry the value is the cash flow itself, zeroed below the barrier. An American
            ' leaf counts as exercised whenever that value is positive.
            NodeValue = der.getCashflow(SpotPrice, True, True)
            If Not barrera Is Nothing AndAlso SpotPrice < barrera.limit Then
                NodeValue = 0
                barreraActiva = True
            End If
            If pAmericano Then
                If NodeValue > 0 Then
                    ejercido = True

                End If
                Fejercido = NodeValue
            End If

        End If


    End Sub

    ''' <summary>
    ''' Scans Broker.binomialNodes from the newest entry back and returns the first node at the
    ''' given level whose code equals the given code. It also accepts a node whose code and the
    ''' given code both print longer than six characters and share their first six characters, so
    ''' 104.7123 matches 104.71299. It returns Nothing when no node matches, and its untyped result
    ''' reaches callers as Object.
    ''' </summary>
    Public Shared Function getNodeByCode(ByVal code As Double, ByVal levelCode As Integer)
        Dim index As Integer = 0
        Dim passo As Integer = 1
        For i = 1 To Broker.binomialNodes.Count Step passo
            Dim finNodo = Broker.binomialNodes.Count
            index = finNodo - i
            Dim nodoX As NodoBinomial = Broker.binomialNodes(index)
            'si el level code es el mismo que el nivel del nodeo que me mandan
            If nodoX.code = code And nodoX.levelCode = levelCode Then
                Return nodoX
            Else
                If nodoX.levelCode = levelCode AndAlso (Len(nodoX.code.ToString) > 6 And Len(code.ToString) > 6) AndAlso Mid(nodoX.code.ToString, 1, 6) = Mid(code.ToString, 1, 6) Then
                    Return nodoX
                End If
            End If

            index += 1
        Next
        Return Nothing
    End Function


End Class
