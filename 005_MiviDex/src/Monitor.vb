' Shows a short-lived popup for each incoming web alert and adds a clickable, timestamped entry to
' a log on the Tray form. The alert handler passes the news text to displayAlert, which re-invokes
' itself on the UI thread before touching any controls. Each popup gets its own background thread
' that waits five seconds and then calls closeAlert, which also marshals back to the UI thread.
Imports System.Threading
Imports SelbeNorUserControls
Imports MelmeNia

Public Class Monitor
    Private WithEvents news As TrayMessage
    Private WithEvents newsAlert As New MelmeNiaWebAlerts
    Private tm As New Tray
    ''' <summary>
    ''' Counts the alerts shown so far. It sets each label's vertical position, alternates the row
    ''' colours and is shown on Tray.labCount.
    ''' </summary>
    Private newCount As Short = 0

    Private Sub Monitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the alert feed when the form loads, so the webAlertEntered event can then fire.
        newsAlert.startMonitor()
    End Sub

    Private Sub newsAlert_webAlertEntered(ByVal alert As System.Data.DataRow) Handles newsAlert.webAlertEntered
        Dim txt As String = CStr(alert(MelmeNiaWebAlerts.NEWS))
        displayAlert(txt, "")
    End Sub

    Private Delegate Sub displayAlertDelegate(ByVal text As String, ByVal title As String)
    Private Sub displayAlert(ByVal text As String, ByVal title As String)
        Try
            ' The alert event may be raised off the UI thread, so the call is passed back to the
            ' form's thread through Invoke before any control is created.
            If Me.InvokeRequired Then
                Dim d As New displayAlertDelegate(AddressOf displayAlert)
                Me.Invoke(d, New Object() {text, title})
            Else
                news = New TrayMessage()
                news.ShowInTaskbar = False
                Me.Activate()
                news.setText(text, title)
                news.Activate()
                news.Show()
                Dim link As New Label
                link.Text = Date.Now.Hour & " : " & Date.Now.Minute & " : " & text
                ' The default label height is read here, before it is changed to 14. For example,
                ' with newCount at 2, Top becomes 2 times that default height.
                link.Top = newCount * link.Height
                link.Width = Tray.flowPanel.Width
                link.Height = 14
                newCount += 1
                ' The first alert raises newCount to 1 (odd) and gets the lighter colour, the
                ' second gets the darker one, and so on.
                If (newCount Mod 2 = 0) Then
                    link.BackColor = Color.FromArgb(144, 128, 58)
                Else : link.BackColor = Color.FromArgb(203, 184, 103)
                End If
                AddHandler link.MouseEnter, AddressOf labMouseEnter
                AddHandler link.MouseLeave, AddressOf labMouseLeave
                AddHandler link.Click, AddressOf labClick
                Tray.flowPanel.Controls.Add(link)
                Tray.labCount.Text = newCount
                Tray.Show()
                ' The thread is given this popup rather than reading news later, because a newer
                ' alert may already have replaced news by the time the delay ends.
                Dim t As New Thread(AddressOf closeAlertDelayed)
                t.Start(news)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub labMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Label).ForeColor = Color.Green
    End Sub
    Private Sub labClick(ByVal sender As Object, ByVal e As EventArgs)
        Using n As New News
            ' The text passed on includes the hour and minute prefix added when the label was
            ' created.
            n.setNews(sender.Text)
            n.ShowDialog()
        End Using
    End Sub
    Private Sub labMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Label).ForeColor = Color.Black
    End Sub

    Private Delegate Sub closeAlertDelegate(ByVal popup As TrayMessage)
    ''' <summary>
    ''' Closes the given popup, and clears news if it still holds that popup.
    ''' </summary>
    Private Sub closeAlert(ByVal popup As TrayMessage)
        If Me.InvokeRequired Then
            Dim d As New closeAlertDelegate(AddressOf closeAlert)
            Me.Invoke(d, popup)
        Else
            popup.Hide()
            popup.Close()
            If news Is popup Then news = Nothing
        End If
    End Sub
    Private Sub closeAlertDelayed(ByVal popup As Object)
        Thread.Sleep(5000)
        closeAlert(popup)
    End Sub

End Class
