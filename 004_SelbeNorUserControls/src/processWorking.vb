''' <summary>
''' A progress dialog that other threads drive. Its setProcess and endProcess methods re-invoke
''' themselves on the UI thread when called from elsewhere. setProcess moves the bar and updates the
''' subtitle. When feriado is False, it also times the gap since its previous call to estimate the
''' remaining seconds. Cancelling raises the public cancelled flag for the caller to poll.
''' </summary>
Public Class processWorking
    Public cancelled As Boolean = False

    Dim lastProcessTime As Long 
    Dim lastProcessDay As Long
    Dim count As Integer = 0

    Private Delegate Sub setProcessDelegate(day As Long, days As Long, message As String, feriado As Boolean)
    Private Delegate Sub endProcessDelegate()

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint 
    End Sub

    Public Sub endProcess() 
        If Me.InvokeRequired Then
            Dim d As New endProcessDelegate(AddressOf endProcess)
            Me.Invoke(d)
        Else
            Me.Close()
            Me.Hide()
            Me.Dispose()
        End If

    End Sub

    Public Sub setProcess(day As Long, days As Long, message As String, feriado As Boolean)
        Dim dias As Long
        If Me.InvokeRequired Then
            Dim d As New setProcessDelegate(AddressOf setProcess)
            Me.Invoke(d, New Object() {day, days, message, feriado})
        Else
            ' Maximum is set before Value, since a Value above the old Maximum would throw.
            progressProcess.Maximum = days
            progressProcess.Value = day
            If Not feriado Then
                ' A zero lastProcessTime skips the first call, and an unchanged day avoids
                ' dividing by zero below.
                If count Mod 10 = 0 AndAlso lastProcessTime AndAlso day <> lastProcessDay Then

                    Dim nowProcess As Long = DateTime.Now.Ticks - lastProcessTime
                    ' Ticks are 100 ns, so dividing by 10000 gives milliseconds, then by 1000
                    ' gives seconds.
                    Dim segundos As Double = nowProcess / 10000 / 1000
                    Dim ordensProcessadasGlobal As Long = day - lastProcessDay
                    ' Example: days 100, day 40, lastProcessDay 30, 5 s elapsed gives (60 / 10) *
                    ' 5 = 30 seconds.
                    dias = (days - day) / ordensProcessadasGlobal * segundos

                    labEstimateTime.Text = dias & " segundos restantes"
                End If
                lastProcessTime = DateTime.Now.Ticks
                lastProcessDay = day
                count += 1
            End If

            labSubtitulo.Text = message
        End If
    End Sub

    Public Sub setTitles(title As String, Optional size As Byte = 0)
        labTitulo.Text = title
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelled = True
        Me.Close()
    End Sub


End Class
