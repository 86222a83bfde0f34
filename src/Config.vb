' Edits the plugin's settings in a dialog. Load copies the stored integer flags into the controls,
' and OK runs Save. Save stores the float choice at once, then asks the server at hsapiurl to
' check the entered code. Only a reply that parses as Online commits the code and the other
' options and closes the dialog with OK. Any failure shows a message and leaves the dialog open,
' and every path saves My.Settings and then shows or hides widget.
Imports Newtonsoft.Json
Imports System.Net.Http

Public Class config

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Stays disabled while the request is in flight so that a second click cannot start
        ' another save. Every outcome below enables it again.
        OK_Button.Enabled = False
        Save()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        hsapicodebox.Text = My.Settings.hsapicode
        ' Only a stored 1 checks a box, while 0 or any other value leaves it clear, and the same
        ' holds for the four checks below.
        If My.Settings.hsnotify = 1 Then
            chknotify.Checked = True
        Else
            chknotify.Checked = False
        End If
        If My.Settings.hsfloat = 1 Then
            chkfloat.Checked = True
        Else
            chkfloat.Checked = False
        End If
        If My.Settings.hsplay = 1 Then
            chkplay.Checked = True
        Else
            chkplay.Checked = False
        End If
        If My.Settings.hskeepalive = 1 Then
            chkidle.Checked = True
        Else
            chkidle.Checked = False
        End If
        If My.Settings.hsmute = 1 Then
            chkmute.Checked = True
        Else
            chkmute.Checked = False
        End If
        ' hsmode is kept as the list position of the chosen mode and is written back from
        ' SelectedIndex in Save.
        chkmode.SelectedIndex = My.Settings.hsmode
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Opens the address in the default browser, and UseShellExecute is what lets a URL be started
    ''' as a process.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim myProcess As New Process
        myProcess.StartInfo.UseShellExecute = True
        myProcess.StartInfo.FileName = "https://www.sybetec.com/plugin/?type=api"
        myProcess.Start()
    End Sub

    Async Sub Save()
        ' With hsapiurl set to X and the code abc, this asks for X?v=2&code=abc.
        Dim url = My.Settings.hsapiurl & "?v=2&code=" & hsapicodebox.Text
        ' Float is stored before the request, so it is kept even when the code is rejected or the
        ' server cannot be reached.
        If chkfloat.Checked = True Then
            My.Settings.hsfloat = 1
        Else
            My.Settings.hsfloat = 0
        End If
        Try
            Using client As HttpClient = New HttpClient()
                Using response As HttpResponseMessage = Await client.GetAsync(url)
                    Using content As HttpContent = response.Content
                        Dim result = Await content.ReadAsStringAsync()
                        Try
                            ' Whether the reply parses as Online is the only test of the code; if
                            ' it throws, the catch below treats the reply as an error text.
                            Dim jsonobj = JsonConvert.DeserializeObject(Of Online)(result)
                            My.Settings.hsapicode = hsapicodebox.Text
                            If chknotify.Checked = True Then
                                chknotify.Checked = True
                                My.Settings.hsnotify = 1
                            Else
                                My.Settings.hsnotify = 0
                            End If
                            If chkplay.Checked = True Then
                                My.Settings.hsplay = 1
                            Else
                                My.Settings.hsplay = 0
                            End If
                            If chkidle.Checked = True Then
                                My.Settings.hskeepalive = 1
                            Else
                                My.Settings.hskeepalive = 0
                            End If
                            If chkmute.Checked = True Then
                                My.Settings.hsmute = 1
                            Else
                                My.Settings.hsmute = 0
                            End If
                            My.Settings.hsmode = chkmode.SelectedIndex
                            Me.DialogResult = DialogResult.OK
                            Me.Close()
                            OK_Button.Enabled = True
                            ' The settings are written and the widget reloaded only after the
                            ' dialog has been closed.
                            My.Settings.Save()
                            widget.refreshData()
                        Catch
                            ' The raw reply body is shown as the message, and the dialog stays
                            ' open with the unsaved options for another try.
                            MsgBox(result, vbApplicationModal, "Error")
                            OK_Button.Enabled = True
                            My.Settings.Save()
                        End Try
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' No reply came (no network, or the host cannot be reached): shown like a bad reply.
            MsgBox(ex.Message, vbApplicationModal, "Error")
            OK_Button.Enabled = True
            My.Settings.Save()
        End Try
        ' Runs after every outcome, so the widget always follows the float choice.
        If My.Settings.hsfloat = 1 Then
            widget.Show()
        Else
            widget.Hide()
        End If
    End Sub

End Class
