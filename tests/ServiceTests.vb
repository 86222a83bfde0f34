Public Class ServiceTests
    <Fact>
    Sub TheBoxAndTrayShowOnlineOrPageviewsByMode()
        Run(Sub()
                My.Settings.hsapicode = "counts"
                Dim w = My.Forms.widget
                Refreshed(w, AddressOf w.Show)
                Assert.Equal("7", w.Label1.Text)
                Assert.Equal("Online: 7", w.NotifyIcon1.Text)
                My.Settings.hsmode = 1
                Refreshed(w, AddressOf w.refreshData)
                Assert.Equal("70", w.Label1.Text)
                Assert.Equal("Pageviews: 70", w.NotifyIcon1.Text)
            End Sub)
    End Sub

    <Fact>
    Sub AnUnknownCodeOrNoServicePutsTheNameBackAndNoCodeAsksNothing()
        Run(Sub()
                My.Settings.hsapicode = "unknown"
                Dim w = My.Forms.widget
                Refreshed(w, AddressOf w.refreshData)
                Assert.Equal("Sybetec", w.Label1.Text)

                My.Settings.hsapicode = "counts"
                My.Settings.hsapiurl = "http://127.0.0.1:1/api/chrome.php"
                Refreshed(w, AddressOf w.refreshData)
                Assert.Equal("Sybetec", w.Label1.Text)

                My.Settings.hsapicode = ""
                My.Settings.hsapiurl = ServiceUrl
                Dim asked = ServiceLog.ToString()
                w.Label1.Text = ""
                w.refreshData()
                ' With an empty code, Until must time out after one second, with the label still
                ' empty and no new line in the service log.
                Assert.False(Until(Function() w.Label1.Text <> "" Or ServiceLog.ToString() <> asked, 1000))
            End Sub)
    End Sub

    <Fact>
    Sub IdleIsZeroJustAfterInputAndOneWhenLocked()
        Run(Sub()
                My.Settings.hsapicode = "counts"
                Dim w = My.Forms.widget
                Process.Start("xdotool", "mousemove_relative 1 1").WaitForExit()
                Refreshed(w, AddressOf w.refreshData)
                ' The log's last line belongs to the latest request and ends with its idle value,
                ' so trimming the log and checking its end checks that request.
                Assert.EndsWith("idle=0", ServiceLog.ToString().TrimEnd())
                w.is_locked = True
                Refreshed(w, AddressOf w.refreshData)
                Assert.EndsWith("idle=1", ServiceLog.ToString().TrimEnd())
            End Sub)
    End Sub

    <Fact>
    Sub ANotificationShowsABalloonKeepsItsUrlAndPlaysItsSound()
        Run(Sub()
                My.Settings.hsapicode = "notifying"
                My.Settings.hsnotify = "0"
                Dim w = My.Forms.widget
                Refreshed(w, AddressOf w.refreshData)
                Assert.Equal("", w.NotifyIcon1.BalloonTipTitle)

                My.Settings.hsnotify = "1"
                Refreshed(w, AddressOf w.refreshData)
                Assert.Equal("New chat", w.NotifyIcon1.BalloonTipTitle)
                Assert.Equal("A visitor wrote.", w.NotifyIcon1.BalloonTipText)
                Assert.Equal("https://example.org/chat", w.notifyURL)
                ' A sound that failed to play would have put the name back.
                Assert.Equal("5", w.Label1.Text)
            End Sub)
    End Sub
End Class
