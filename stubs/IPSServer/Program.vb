' Stand-in for the IPS server's JSON-RPC API, not the real server: it lets the program run here.
' It answers POST /api/ for the user and password that it was started with (--user, --password),
' keeps variables in memory and records a message for each SetValue. Kestrel's configuration
' gives the address (--urls) and, for https, the PEM certificate
' (--Kestrel:Certificates:Default:Path and --Kestrel:Certificates:Default:KeyPath).
Module Program
    Private ReadOnly Variables As New Dictionary(Of Integer, JsonNode)
    Private ReadOnly Messages As New List(Of JsonObject)
    Private Login As String

    Sub Main(ByVal args As String())
        Dim app = WebApplication.CreateBuilder(args).Build()
        Login = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(app.Configuration("user") & ":" & app.Configuration("password")))
        app.MapPost("/api/", New RequestDelegate(AddressOf Answer))
        app.Run()
    End Sub

    Private Async Function Answer(ByVal context As HttpContext) As Task
        If context.Request.Headers.Authorization.ToString() <> Login Then
            context.Response.StatusCode = 401
            Return
        End If
        Dim request = Await JsonNode.ParseAsync(context.Request.Body)
        Dim reply As New JsonObject From {{"jsonrpc", "2.0"}}
        SyncLock Messages
            Try
                reply("result") = Execute(request("method").GetValue(Of String)(), request("params").AsArray())
            Catch ex As Exception
                reply("error") = New JsonObject From {{"code", -32000}, {"message", ex.Message}}
            End Try
        End SyncLock
        reply("id") = request("id")?.DeepClone()
        context.Response.ContentType = "application/json"
        Await context.Response.WriteAsync(reply.ToJsonString())
    End Function

    Private Function Execute(ByVal method As String, ByVal params As JsonArray) As JsonNode
        Select Case method
            Case "SetValue"
                Dim variableID = params(0).GetValue(Of Integer)()
                Variables(variableID) = params(1).DeepClone()
                Messages.Add(New JsonObject From {{"Message", 10603}, {"SenderID", variableID}, {"TimeStamp", Messages.Count + 1}, {"Data", New JsonArray(params(1).DeepClone())}})
                Return True
            Case "GetValue"
                Dim variableID = params(0).GetValue(Of Integer)()
                If Not Variables.ContainsKey(variableID) Then Throw New KeyNotFoundException("Variable #" & variableID & " does not exist")
                Return Variables(variableID).DeepClone()
            Case "IPS_GetSnapshotChanges"
                Dim since = params(0).GetValue(Of Integer)()
                Return New JsonArray(Messages.Where(Function(m) m("TimeStamp").GetValue(Of Integer)() > since).Select(Function(m) m.DeepClone()).ToArray())
            Case "IPS_RunScript"
                Return True
            Case Else
                Throw New MissingMethodException("Method " & method & " does not exist")
        End Select
    End Function
End Module
