''' <summary>
''' Holds the fields of the server's JSON reply, which Json.NET fills by name in Save.
''' </summary>
Public Class Online
    Public Property notify As Integer
    Public Property notifytitle As String
    Public Property notifydesc As String
    Public Property notifyurl As String
    Public Property notifysound As String
    Public Property online As String
    Public Property pv As String
End Class
