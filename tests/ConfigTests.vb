Imports System.Reflection

Public Class ConfigTests
    Private Shared Function Choices() As String
        With My.Settings
            ' Order is code, notify, play, mute, keepalive, mode, float; an empty code leaves a
            ' leading space, as in " 1 1 1 1 0 0".
            Return String.Join(" ", .hsapicode, .hsnotify, .hsplay, .hsmute, .hskeepalive, .hsmode, .hsfloat)
        End With
    End Function

    ''' <summary>
    ''' Opens the settings dialog, unticks every box, picks pageviews, enters code and then
    ''' presses press; gives the dialog's result.
    ''' </summary>
    Private Shared Function Answer(code As String, press As Action(Of ElteZa.config)) As DialogResult
        ' The watch must be armed before ShowDialog, which blocks until the dialog closes; its
        ' timer still ticks inside the dialog's message loop.
        WhenOpen("ElteZa Configuration", Sub(f)
                                             Dim c = CType(f, ElteZa.config)
                                             c.hsapicodebox.Text = code
                                             For Each box In {c.chknotify, c.chkplay, c.chkmute, c.chkidle, c.chkfloat}
                                                 box.Checked = False
                                             Next
                                             ' Index 1 is pageviews, so a stored choice reads as
                                             ' hsmode 1 in Choices.
                                             c.chkmode.SelectedIndex = 1
                                             press(c)
                                         End Sub)
        Return My.Forms.config.ShowDialog()
    End Function

    <Fact>
    Sub SaveStoresEveryChoiceForAKnownCodeAndOnlyTheFloatOneOtherwise()
        Run(Sub()
                Assert.Equal(DialogResult.OK, Answer("counts", Sub(c) c.OK_Button.PerformClick()))
                ' Every unticked box is stored as 0 and pageviews as mode 1.
                Assert.Equal("counts 0 0 0 0 1 0", Choices())

                ' Reset clears the first part's choices and hsapiurl too, so the url is set again.
                My.Settings.Reset()
                My.Settings.hsapiurl = ServiceUrl
                Dim shown As String = Nothing
                WhenOpen("Error", Sub(box)
                                      ' The error box's text is read from its non-public
                                      ' msgbox_text field; the configuration dialog stays open
                                      ' after the failure, so the nested watch closes it to let
                                      ' ShowDialog return.
                                      shown = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                      box.Close()
                                      WhenOpen("ElteZa Configuration", Sub(f) f.Close())
                                  End Sub)
                Answer("", Sub(c) c.OK_Button.PerformClick())
                Assert.Equal("Invalid API code", shown)
                ' Against the Cancel test's defaults " 1 1 1 1 0 1", only float changed to 0.
                Assert.Equal(" 1 1 1 1 0 0", Choices())

                ' With no service to answer, the failure shows and Save can be pressed again.
                My.Settings.hsapiurl = "http://127.0.0.1:1/api/chrome.php"
                shown = Nothing
                WhenOpen("Error", Sub(box)
                                      shown = "shown"
                                      box.Close()
                                      WhenOpen("ElteZa Configuration", Sub(f) f.Close())
                                  End Sub)
                ' Nothing listens on port 1, so the request fails.
                Answer("counts", Sub(c) c.OK_Button.PerformClick())
                Assert.NotNull(shown)
                ' The same config instance stays until Run clears it, so its button can be checked
                ' after the dialog closed.
                Assert.True(My.Forms.config.OK_Button.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub CancelAndEscCloseWithCancelAndStoreNothing()
        Run(Sub()
                ' ProcessDialogKey is protected, so Escape is fed to it by reflection.
                Dim esc = GetType(Form).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance)
                Assert.Equal(DialogResult.Cancel, Answer("counts", Sub(c) c.Cancel_Button.PerformClick()))
                Assert.Equal(DialogResult.Cancel, Answer("counts", Sub(c) esc.Invoke(c, {Keys.Escape})))
                Assert.Equal(" 1 1 1 1 0 1", Choices())
            End Sub)
    End Sub
End Class
