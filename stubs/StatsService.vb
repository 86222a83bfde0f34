' Stand-in for the stats service that widget.refreshData and config.Save ask (hsapiurl), which
' can't be had here. Start: mono StatsService.exe PORT DATAFILE. It listens on 127.0.0.1 and
' answers from the data file, read at each request: a JSON object whose keys are API codes, each
' with "online", "pv" and a queue "notifications" of {notifytitle, notifydesc, notifyurl,
' notifysound}.
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Module StatsService
    ' How many notifications of each code were delivered; each goes out once.
    Private ReadOnly Delivered As New Dictionary(Of String, Integer)

    Sub Main(args As String())
        Serve(CInt(args(0)), args(1), Console.Out)
    End Sub

    ''' <summary>
    ''' Answers requests until the process ends, writing one line per request to log.
    ''' </summary>
    Public Sub Serve(port As Integer, dataFile As String, log As TextWriter)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Dim query = context.Request.QueryString
            log.WriteLine("code=" & query("code") & " shownotify=" & query("shownotify") & " keepalive=" & query("keepalive") & " idle=" & query("idle"))
            log.Flush()
            Dim body = Text.Encoding.UTF8.GetBytes(Answer(query("code"), query("shownotify") = "1", dataFile))
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Answer(code As String, showNotify As Boolean, dataFile As String) As String
        Dim site As JToken = Nothing
        If String.IsNullOrEmpty(code) OrElse Not JObject.Parse(File.ReadAllText(dataFile)).TryGetValue(code, site) Then
            Return "Invalid API code"
        End If
        Dim reply As New JObject From {{"notify", 0}, {"online", site("online")}, {"pv", site("pv")}}
        Dim queue = site("notifications")
        Dim sent = 0
        Delivered.TryGetValue(code, sent)
        If showNotify AndAlso queue IsNot Nothing AndAlso sent < queue.Count() Then
            reply.Merge(queue(sent))
            reply("notify") = 1
            Delivered(code) = sent + 1
        End If
        Return reply.ToString()
    End Function
End Module
