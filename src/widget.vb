' Shows a small draggable window and a tray icon that poll a configured web endpoint and display
' either its online figure or its pageview figure, chosen by hsmode. refreshData builds a query
' from the saved code, the notify and keepalive settings and an idle flag, deserializes the JSON
' reply into Online, updates Label1 and the tray tooltip, and may show a balloon and play a
' bundled sound. The mouse handlers share MoveForm, Mili and oldPos to tell a drag from a click: a
' drag saves the position, and a click opens the dashboard in the browser, or the config dialog
' when no code is set. The SessionSwitch handler registered in Load writes is_locked, which
' refreshData reads. notifyURL carries the last balloon's link to the balloon-click handler.
Imports System.Net.Http, System.Text.Json, Newtonsoft.Json
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Public Class widget
    Private Declare Function GetTickCount Lib "kernel32" () As UInteger
    ''' <summary>
    ''' MoveForm is set by a left-button press and cleared on release; MouseMove only moves the
    ''' window while it is True.
    ''' </summary>
    Public MoveForm, MovedForm As Boolean
    ''' <summary>
    ''' widget_MousePosition is the cursor position inside the form at the press, in client
    ''' coordinates; oldPos is the form's location at the press, compared on release to measure how
    ''' far it moved.
    ''' </summary>
    Public widget_MousePosition, oldPos As Point
    ''' <summary>
    ''' Unix time in milliseconds of the last mouse press, used on release to time the click.
    ''' </summary>
    Public Mili As Long
    ''' <summary>
    ''' Link from the most recently shown balloon; the balloon-click handler reads it and then
    ''' clears it.
    ''' </summary>
    Public notifyURL As String
    ''' <summary>
    ''' True between a session lock and the next unlock; it forces idle=1 in refreshData and can
    ''' mute notification sounds.
    ''' </summary>
    Public is_locked As Boolean

    ''' <summary>
    ''' Layout passed to GetLastInputInfo; cbSize must hold the structure's size before the call,
    ''' which refreshData sets.
    ''' </summary>
    Public Structure LASTINPUTINFO

        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    Declare Function GetLastInputInfo Lib "User32.dll" (ByRef lii As LASTINPUTINFO) As Boolean

    Private Sub widget_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 203

        ' A saved position of (0,0) counts as never saved, so a window saved exactly at the origin
        ' keeps the default start position.
        If My.Settings.appx <> 0 Or My.Settings.appy <> 0 Then
            ' The saved position is restored only if it is less than the primary screen's width
            ' and height; for example, appx 2500 on a 1920-wide screen is ignored.
            If Screen.PrimaryScreen.Bounds.Width > My.Settings.appx And Screen.PrimaryScreen.Bounds.Height > My.Settings.appy Then
                ' Manual, so that the centred start position is not applied after Load.
                Me.StartPosition = FormStartPosition.Manual
                Me.Location = New Point(My.Settings.appx, My.Settings.appy)
            End If
        End If

        ' Polls once at start-up so the label is filled before the first timer tick.
        Call refreshData()

        Me.notifyURL = ""
        Me.is_locked = False
        ' SessionSwitch is a shared static event, so this handler keeps receiving lock and unlock
        ' notices for as long as the process runs.
        AddHandler Microsoft.Win32.SystemEvents.SessionSwitch, AddressOf SessionSwitch_Event
    End Sub
    ''' <summary>
    ''' Only lock and unlock change is_locked; other switch reasons leave it as it was.
    ''' </summary>
    Private Sub SessionSwitch_Event(ByVal sender As Object, ByVal e As Microsoft.Win32.SessionSwitchEventArgs)
        If (e.Reason = SessionSwitchReason.SessionLock) Then
            Me.is_locked = True
        End If
        If (e.Reason = SessionSwitchReason.SessionUnlock) Then
            Me.is_locked = False
        End If
    End Sub
    Public Sub widget_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        ' Stamped on every press, including a right press; MouseUp compares against it to tell a
        ' quick click from a hold.
        Mili = DateTimeOffset.UtcNow.ToUnixTimeMilliseconds()
        MovedForm = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            ' e.Location is relative to the form, so this is the grab point within the window.
            widget_MousePosition = e.Location
            oldPos = Me.Location
        End If
    End Sub
    Public Sub widget_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If MoveForm Then
            ' Shifting the form by how far the cursor drifted from the grab point keeps that point
            ' under the cursor; for example, a grab at (10,5) and a cursor now at (14,2) move the
            ' form by (4,-3).
            Me.Location = Me.Location + (e.Location - widget_MousePosition)
            MovedForm = True

            ' The settings change in memory on every move, but they are written to disk only on
            ' release.
            My.Settings.appx = Me.Location.X
            My.Settings.appy = Me.Location.Y

        End If
    End Sub
    Public Sub widget_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Adding the form's location turns the client-relative click point into the screen
            ' point where the menu appears.
            Me.ContextMenuStrip1.Show(New Point(e.Location.X + Me.Location.X, e.Location.Y + Me.Location.Y))
        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Me.Cursor = Cursors.Default
            End If

            ' A release counts as a click only if it comes within 500 ms of the press and the form
            ' moved at most 1 px on each axis; a press held 300 ms with a 3 px drag therefore
            ' saves the position instead.
            If ((DateTimeOffset.UtcNow.ToUnixTimeMilliseconds() - Mili) > 500) Or Math.Abs((oldPos.X - Me.Location.X)) > 1 Or Math.Abs((oldPos.Y - Me.Location.Y)) > 1 Then
                My.Settings.Save()
            Else
                ' An empty code means nothing has been configured, so the config dialog is shown
                ' instead of the dashboard.
                If My.Settings.hsapicode = "" Then
                    Try
                        ' Any exception from showing the dialog is discarded.
                        config.ShowDialog()
                    Catch

                    End Try
                Else
                    Dim stinfo As New ProcessStartInfo
                    stinfo.UseShellExecute = True
                    ' Only the first 32 characters of the stored code go into the query string.
                    stinfo.FileName = "https://www.sybetec.com/stats/dashboard.php?code=" + My.Settings.hsapicode.Substring(0, 32)

                    Dim proc As New Process
                    proc.StartInfo = stinfo
                    ' With UseShellExecute, the URL opens in the user's default browser.
                    proc.Start()
                End If
            End If
            ' Drag state is reset after every release except a right-button one.
            MoveForm = False
            MovedForm = False
        End If
    End Sub
    ''' <summary>
    ''' Does the same as a left click on the window: config dialog without a code, dashboard with
    ''' one.
    ''' </summary>
    Private Sub OpenDashboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDashboardToolStripMenuItem.Click
        If My.Settings.hsapicode = "" Then
            Try
                config.ShowDialog()
            Catch

            End Try
        Else
            Dim stinfo As New ProcessStartInfo
            stinfo.UseShellExecute = True
            stinfo.FileName = "https://www.sybetec.com/stats/dashboard.php?code=" + My.Settings.hsapicode.Substring(0, 32)

            Dim proc As New Process
            proc.StartInfo = stinfo
            proc.Start()
        End If
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        ' Hides the tray icon first, because End stops the process at once and would leave a stale
        ' icon in the tray.
        NotifyIcon1.Visible = False
        End
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        Try
            config.ShowDialog()
        Catch

        End Try
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Dim stinfo As New ProcessStartInfo
        stinfo.UseShellExecute = True
        ' Opened in the default browser through shell execution.
        stinfo.FileName = "https://www.sybetec.com/plugin/?type=win&v=1.0"

        Dim proc As New Process
        proc.StartInfo = stinfo
        proc.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick starts a new poll without waiting for the previous one, since refreshData is
        ' an Async Sub.
        Call refreshData()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

    End Sub


    Private Sub NotifyIcon1_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyIcon1.BalloonTipClicked
        ' Only absolute http or https links are opened; anything else is dropped. notifyURL is
        ' cleared either way, so a later balloon click without a new notification does nothing.
        If Me.notifyURL <> "" Then
            Dim target As Uri = Nothing
            If Uri.TryCreate(Me.notifyURL, UriKind.Absolute, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                Dim stinfo As New ProcessStartInfo
                stinfo.UseShellExecute = True
                stinfo.FileName = Me.notifyURL

                Dim proc As New Process
                proc.StartInfo = stinfo
                proc.Start()
            End If
            Me.notifyURL = ""
        End If

    End Sub


    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Only a left click acts; other buttons on the tray icon are ignored here.
        If (e.Button = MouseButtons.Left) Then
            If My.Settings.hsapicode = "" Then
                Try
                    config.ShowDialog()
                Catch

                End Try
            Else
                Dim stinfo As New ProcessStartInfo
                stinfo.UseShellExecute = True
                stinfo.FileName = "https://www.sybetec.com/stats/dashboard.php?code=" + My.Settings.hsapicode.Substring(0, 32)

                Dim proc As New Process
                proc.StartInfo = stinfo
                proc.Start()
            End If
        End If

    End Sub

    Private Sub widget_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' hsfloat 0 hides the floating window, leaving only the tray icon.
        If My.Settings.hsfloat = 0 Then
            Me.Hide()
        End If

        ' A missing code opens the config dialog as soon as the window first appears.
        If My.Settings.hsapicode = "" Then
            Try
                config.ShowDialog()
            Catch
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Maps a sound id from the server to an embedded resource. Each If is tested on its own, so an
    ''' unknown id plays nothing. One-digit ids share resources with their two-digit forms:
    ''' "/media/9" and "/media/09" both play _091. Background mode returns at once, and a new Play
    ''' stops any sound still playing.
    ''' </summary>
    Public Sub PlaySound(id As String)
        'play notification sounds
        If (id = "/media/defaultring") Then
            My.Computer.Audio.Play(My.Resources.defaultring1, AudioPlayMode.Background)
        End If
        If (id = "/media/default_ring") Then
            My.Computer.Audio.Play(My.Resources.default_ring, AudioPlayMode.Background)
        End If
        If (id = "/media/ringback") Then
            My.Computer.Audio.Play(My.Resources.ringback, AudioPlayMode.Background)
        End If
        If (id = "/media/chimeup") Then
            My.Computer.Audio.Play(My.Resources.chimeup, AudioPlayMode.Background)
        End If
        If (id = "/media/silent") Then
            My.Computer.Audio.Play(My.Resources.silent1, AudioPlayMode.Background)
        End If
        If (id = "/media/28") Then
            My.Computer.Audio.Play(My.Resources._281, AudioPlayMode.Background)
        End If
        If (id = "/media/27") Then
            My.Computer.Audio.Play(My.Resources._271, AudioPlayMode.Background)
        End If
        If (id = "/media/26") Then
            My.Computer.Audio.Play(My.Resources._261, AudioPlayMode.Background)
        End If
        If (id = "/media/25") Then
            My.Computer.Audio.Play(My.Resources._251, AudioPlayMode.Background)
        End If
        If (id = "/media/24") Then
            My.Computer.Audio.Play(My.Resources._241, AudioPlayMode.Background)
        End If
        If (id = "/media/23") Then
            My.Computer.Audio.Play(My.Resources._231, AudioPlayMode.Background)
        End If
        If (id = "/media/22") Then
            My.Computer.Audio.Play(My.Resources._221, AudioPlayMode.Background)
        End If
        If (id = "/media/21") Then
            My.Computer.Audio.Play(My.Resources._211, AudioPlayMode.Background)
        End If
        If (id = "/media/20") Then
            My.Computer.Audio.Play(My.Resources._201, AudioPlayMode.Background)
        End If
        If (id = "/media/19") Then
            My.Computer.Audio.Play(My.Resources._191, AudioPlayMode.Background)
        End If
        If (id = "/media/18") Then
            My.Computer.Audio.Play(My.Resources._181, AudioPlayMode.Background)
        End If
        If (id = "/media/17") Then
            My.Computer.Audio.Play(My.Resources._171, AudioPlayMode.Background)
        End If
        If (id = "/media/16") Then
            My.Computer.Audio.Play(My.Resources._161, AudioPlayMode.Background)
        End If
        If (id = "/media/15") Then
            My.Computer.Audio.Play(My.Resources._151, AudioPlayMode.Background)
        End If
        If (id = "/media/14") Then
            My.Computer.Audio.Play(My.Resources._141, AudioPlayMode.Background)
        End If
        If (id = "/media/13") Then
            My.Computer.Audio.Play(My.Resources._131, AudioPlayMode.Background)
        End If
        If (id = "/media/12") Then
            My.Computer.Audio.Play(My.Resources._121, AudioPlayMode.Background)
        End If
        If (id = "/media/11") Then
            My.Computer.Audio.Play(My.Resources._111, AudioPlayMode.Background)
        End If
        If (id = "/media/10") Then
            My.Computer.Audio.Play(My.Resources._101, AudioPlayMode.Background)
        End If
        If (id = "/media/09") Then
            My.Computer.Audio.Play(My.Resources._091, AudioPlayMode.Background)
        End If
        If (id = "/media/08") Then
            My.Computer.Audio.Play(My.Resources._081, AudioPlayMode.Background)
        End If
        If (id = "/media/07") Then
            My.Computer.Audio.Play(My.Resources._071, AudioPlayMode.Background)
        End If
        If (id = "/media/06") Then
            My.Computer.Audio.Play(My.Resources._061, AudioPlayMode.Background)
        End If
        If (id = "/media/05") Then
            My.Computer.Audio.Play(My.Resources._051, AudioPlayMode.Background)
        End If
        If (id = "/media/04") Then
            My.Computer.Audio.Play(My.Resources._041, AudioPlayMode.Background)
        End If
        If (id = "/media/03") Then
            My.Computer.Audio.Play(My.Resources._031, AudioPlayMode.Background)
        End If
        If (id = "/media/02") Then
            My.Computer.Audio.Play(My.Resources._021, AudioPlayMode.Background)
        End If
        If (id = "/media/01") Then
            My.Computer.Audio.Play(My.Resources._011, AudioPlayMode.Background)
        End If
        If (id = "/media/9") Then
            My.Computer.Audio.Play(My.Resources._091, AudioPlayMode.Background)
        End If
        If (id = "/media/8") Then
            My.Computer.Audio.Play(My.Resources._081, AudioPlayMode.Background)
        End If
        If (id = "/media/7") Then
            My.Computer.Audio.Play(My.Resources._071, AudioPlayMode.Background)
        End If
        If (id = "/media/6") Then
            My.Computer.Audio.Play(My.Resources._061, AudioPlayMode.Background)
        End If
        If (id = "/media/5") Then
            My.Computer.Audio.Play(My.Resources._051, AudioPlayMode.Background)
        End If
        If (id = "/media/4") Then
            My.Computer.Audio.Play(My.Resources._041, AudioPlayMode.Background)
        End If
        If (id = "/media/3") Then
            My.Computer.Audio.Play(My.Resources._031, AudioPlayMode.Background)
        End If
        If (id = "/media/2") Then
            My.Computer.Audio.Play(My.Resources._021, AudioPlayMode.Background)
        End If
        If (id = "/media/1") Then
            My.Computer.Audio.Play(My.Resources._011, AudioPlayMode.Background)
        End If

    End Sub

    ''' <summary>
    ''' Both Closing and Closed hide the tray icon so it disappears whichever event arrives.
    ''' </summary>
    Private Sub widget_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        NotifyIcon1.Visible = False
    End Sub
    Private Sub widget_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        NotifyIcon1.Visible = False
    End Sub


    ''' <summary>
    ''' Async Sub: callers cannot await it, and any exception outside the Try blocks is not caught
    ''' here. It starts on the UI thread, so code after each Await resumes there, which lets it set
    ''' Label1 and NotifyIcon1 directly.
    ''' </summary>
    Public Async Sub refreshData()
        Dim url As String = ""
        ' Without a code no request is sent and the label keeps its previous text.
        If My.Settings.hsapicode <> "" Then
            ' Idle is assumed unless recent input is found.
            Dim idle = 1
            Dim objLastInput As New LASTINPUTINFO()
            objLastInput.cbSize = Marshal.SizeOf(objLastInput)

            ' Counts as active only if there was input within the last 50 s, a little more than
            ' one 45 s tick. Example: tick count 1,000,000 and dwTime 970,000 give 30,000 ms, so
            ' idle = 0. Both are 32-bit counts that wrap, so the difference is taken modulo 2^32.
            If GetLastInputInfo(objLastInput) AndAlso ((GetTickCount() - objLastInput.dwTime) And &HFFFFFFFFL) < 50000 Then
                idle = 0
            End If
            ' A locked session reports idle even if input was seen within the 50 s window.
            If Me.is_locked Then
                idle = 1
            End If

            ' nocache changes on every request so no cache can return an old reply; the other
            ' values go into the query string as they are, without URL encoding.
            url = My.Settings.hsapiurl & "?v=2&client=win&code=" & My.Settings.hsapicode & "&shownotify=" & My.Settings.hsnotify & "&keepalive=" & My.Settings.hskeepalive & "&idle=" & idle & "&nocache=" & DateTimeOffset.UtcNow.ToUnixTimeMilliseconds()

            Try


                ' A new HttpClient is created and disposed for every poll.
                Using client As New HttpClient()
                    Using response As HttpResponseMessage = Await client.GetAsync(url)
                        Using content As HttpContent = response.Content

                            Dim result As String = Await content.ReadAsStringAsync()
                            Try
                                ' A malformed body, or a null result that fails on the field reads
                                ' below, falls to the inner Catch, which shows a fixed fallback
                                ' text.
                                Dim onlinedata As Online = JsonConvert.DeserializeObject(Of Online)(result)


                                ' hsmode 0 shows the online figure; any other value shows
                                ' pageviews.
                                If My.Settings.hsmode = 0 Then
                                    Me.Label1.Text = onlinedata.online
                                    Me.NotifyIcon1.Text = "Online: " + onlinedata.online
                                Else
                                    Me.Label1.Text = onlinedata.pv
                                    Me.NotifyIcon1.Text = "Pageviews: " + onlinedata.pv
                                End If
                                ' A balloon needs both a nonzero notify and a non-empty title; And
                                ' evaluates both sides.
                                If onlinedata.notify <> 0 And onlinedata.notifytitle <> "" Then
                                    Me.NotifyIcon1.BalloonTipTitle = onlinedata.notifytitle
                                    Me.NotifyIcon1.BalloonTipText = onlinedata.notifydesc
                                    ' Kept so that clicking this balloon can open its link.
                                    Me.notifyURL = onlinedata.notifyurl
                                    ' 5000 ms is the requested display time for the balloon.
                                    Me.NotifyIcon1.ShowBalloonTip(5000)
                                    ' The sound plays only when hsplay is 1, and hsmute 1 silences
                                    ' it while locked; for example, hsmute 1 and locked gives
                                    ' silence, while hsmute 1 and unlocked still plays.
                                    If (Not (My.Settings.hsmute = 1 And Me.is_locked)) Then
                                        If (My.Settings.hsplay = 1) Then
                                            Me.PlaySound(onlinedata.notifysound)
                                        End If
                                    End If

                                End If

                            Catch
                                Me.Label1.Text = "Sybetec"
                            End Try

                        End Using
                    End Using
                End Using

            Catch
                ' The outer Catch covers network and HTTP failures; they set the same fallback
                ' text, and the next tick tries again.
                Me.Label1.Text = "Sybetec"
            End Try

        End If

    End Sub
End Class
