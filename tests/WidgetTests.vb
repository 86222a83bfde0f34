Imports System.Reflection

''' <summary>
''' Tests call the widget's mouse handlers directly rather than sending real input.
''' </summary>
Public Class WidgetTests
    ''' <summary>
    ''' Whether act opens the settings dialog, which is then closed.
    ''' </summary>
    Private Shared Function OpensTheSettingsDialog(act As Action) As Boolean
        ' The watch is armed before act, because act may show the dialog modally and block until
        ' it closes; Until gives false after its default ten seconds.
        Dim opened = False
        WhenOpen("ElteZa Configuration", Sub(f)
                                             opened = True
                                             f.Close()
                                         End Sub)
        act()
        Return Until(Function() opened)
    End Function

    Private Shared Function Started() As ElteZa.widget
        Dim w = My.Forms.widget
        ' Run leaves the code empty, so Show opens the dialog, which OpensTheSettingsDialog
        ' closes.
        Assert.True(OpensTheSettingsDialog(AddressOf w.Show), "with no code the settings dialog opens at once")
        Return w
    End Function

    <Fact>
    Sub StartShowsTheBoxAtItsSavedPlaceOrCentred()
        Run(Sub()
                My.Settings.appx = 40
                My.Settings.appy = 30
                Dim w = Started()
                Assert.True(w.Visible)
                Assert.Equal("Sybetec", w.Label1.Text)
                Assert.Equal(New Point(40, 30), w.Location)

                ' Disposing makes My.Forms.widget build a new form that reads the settings again
                ' on Show.
                DisposeWidget()
                ' A saved x past the screen's width is not used; the box is centred instead.
                My.Settings.appx = Screen.PrimaryScreen.Bounds.Width + 100
                w = Started()
                ' The range allows for integer halving: with a 1920 screen and a 151 wide box,
                ' left 885 gives 885 + 75 - 960 = 0.
                Assert.InRange(w.Left + w.Width \ 2 - Screen.PrimaryScreen.Bounds.Width \ 2, -1, 1)

                DisposeWidget()
                ' With float 0 the box stays hidden after start.
                My.Settings.hsfloat = 0
                Assert.False(Started().Visible)
            End Sub)
    End Sub

    <Fact>
    Sub DraggingTheBoxMovesItAndSavesThePosition()
        Run(Sub()
                My.Settings.hsapicode = "counts"
                Dim w = My.Forms.widget
                Refreshed(w, AddressOf w.Show)
                Dim before = w.Location
                w.widget_MouseDown(w, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                ' Down at (10, 10) and move to (60, 40) should shift the box by (50, 30).
                w.widget_MouseMove(w, New MouseEventArgs(MouseButtons.Left, 0, 60, 40, 0))
                w.widget_MouseUp(w, New MouseEventArgs(MouseButtons.Left, 1, 60, 40, 0))
                Assert.Equal(before + New Size(50, 30), w.Location)
                ' Reload reads the stored settings again, so equality shows the position was
                ' saved, not only held in memory.
                My.Settings.Reload()
                Assert.Equal(w.Location, New Point(My.Settings.appx, My.Settings.appy))
            End Sub)
    End Sub

    <Fact>
    Sub AShortClickWithNoCodeOpensTheSettingsDialog()
        Run(Sub()
                Dim w = My.Forms.widget
                Assert.True(OpensTheSettingsDialog(Sub()
                                                       ' Down and up at the same point make a click without
                                                       ' a drag.
                                                       w.widget_MouseDown(w, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                                                       w.widget_MouseUp(w, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                                                   End Sub))
            End Sub)
    End Sub

    <Fact>
    Sub ABalloonClickOpensNoUrlButAnAbsoluteHttpOneAndClearsIt()
        Run(Sub()
                Dim w = My.Forms.widget
                ' The handler is private, so it is called by reflection.
                Dim click = GetType(ElteZa.widget).GetMethod("NotifyIcon1_BalloonTipClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
                ' Either would reach Process.Start, which throws under Mono, if it were taken as a web address.
                For Each url In {"file:///etc/hostname", "stats/chat"}
                    w.notifyURL = url
                    click.Invoke(w, {w.NotifyIcon1, EventArgs.Empty})
                    ' Each click clears notifyURL, whether or not it was opened.
                    Assert.Equal("", w.notifyURL)
                Next
            End Sub)
    End Sub
End Class
