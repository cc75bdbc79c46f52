' STAND-IN for the web SMS gateway that RemoteWeb and RequestWorker call (a server that can't be
' had here). An HTTP server on 127.0.0.1 with one account and its credit:
'   mono Gateway.exe <port> <username> <password> <credit> [logfile]
' method=credit_check answers the credit as "credit";d:<n>; (read by RemoteWeb.FindBalancebyStr);
' a send request (sender, message, to=n1,n2,...) records each recipient, lowers the credit by one
' for each and answers JSON {"reqid":..,"data":[{"mobile":..,"msgid":..,"credits":..}]}.
' A wrong account or too little credit is answered with an "Error: ..." text.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Globalization

Module Gateway
    Private UserName As String
    Private Password As String
    Private Credit As Decimal
    Private LogPath As String
    Private LastId As Integer

    Sub Main(ByVal args As String())
        If args.Length < 4 Then
            Console.WriteLine("usage: Gateway.exe <port> <username> <password> <credit> [logfile]")
            Return
        End If
        UserName = args(1)
        Password = args(2)
        Credit = Decimal.Parse(args(3), CultureInfo.InvariantCulture)
        LogPath = If(args.Length > 4, args(4), "gateway.log")
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("gateway listening on 127.0.0.1:" & args(0) & ", credit " & Credit.ToString(CultureInfo.InvariantCulture))
        While True
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim text As String = Answer(ctx.Request.QueryString)
            Dim data As Byte() = Encoding.UTF8.GetBytes(text)
            ctx.Response.ContentType = "text/plain"
            ctx.Response.OutputStream.Write(data, 0, data.Length)
            ctx.Response.Close()
        End While
    End Sub

    Private Function Answer(ByVal q As Specialized.NameValueCollection) As String
        If q("username") <> UserName Or q("password") <> Password Then Return "Error: invalid username or password"
        If q("method") = "credit_check" Then
            Return "a:1:{s:6:""credit"";d:" & Credit.ToString(CultureInfo.InvariantCulture) & ";}"
        End If
        Dim numbers As String() = If(q("to"), "").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        If numbers.Length = 0 Then Return "Error: no recipient"
        If Credit < numbers.Length Then Return "Error: insufficient credit"
        LastId += 1
        Dim json As New StringBuilder("{""reqid"":""" & LastId & """,""data"":[")
        For i As Integer = 0 To numbers.Length - 1
            Credit -= 1
            Dim line As String = "to=" & numbers(i) & vbTab & "sender=" & q("sender") & vbTab & "message=" & q("message")
            Console.WriteLine(line)
            File.AppendAllText(LogPath, line & vbLf)
            json.Append(If(i > 0, ",", "") & "{""mobile"":""" & numbers(i) & """,""msgid"":""" & LastId & "-" & (i + 1) & """,""credits"":""1""}")
        Next
        Return json.Append("]}").ToString
    End Function
End Module
