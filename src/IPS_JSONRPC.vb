' Sends JSON-RPC 2.0 calls as HTTP or HTTPS POST requests with Basic authentication, and maps the
' JSON replies onto plain property classes through JavaScriptSerializer. IPS_Request sends any
' method with parameters built by the caller and returns the reply's result member.
' IPS_MessageSink polls repeatedly for snapshot changes and keeps its place between calls in the
' instance fields TimeStamp and MSValidData. Both methods install AcceptCert as the process-wide
' ServicePointManager certificate callback before connecting, so it also applies to later requests
' made anywhere in the process.
Imports System.Net
Imports System.IO
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Script.Serialization

Public Class IPS_JSONRPC
    ''' <summary>
    ''' Position in the change stream: 0 before the first successful poll, then the TimeStamp of the
    ''' last entry IPS_MessageSink received. It is sent as the only parameter of the next poll.
    ''' </summary>
    Public TimeStamp As Integer = 0
    ''' <summary>
    ''' True only when the last IPS_MessageSink call returned at least one entry, and false after an
    ''' empty reply or any exception.
    ''' </summary>
    Public MSValidData As Boolean = False

    ''' <summary>
    ''' Returns the deserialized result member of the reply as Object, or the string "IPS Comm.
    ''' Fault" when any step of the exchange throws. Callers detect failure by comparing against
    ''' that string.
    ''' </summary>
    Public Function IPS_Request(ByVal IPS_IP As String, ByVal IPS_User As String, ByVal IPS_Password As String, ByVal IPS_Method As String, ByVal IPS_Params As String, ByVal SSL As Boolean)
        Dim Base64Login As String
        Dim JSONData As String
        Dim ReturnValue As Object
        Dim Address As String

        Dim jss As New JavaScriptSerializer
        'Validate SSL Certificates
        ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptCert

        ' Only the scheme depends on SSL. The host comes from IPS_IP, and the port and path are
        ' fixed.
        If SSL Then
            Address = "https://" & IPS_IP & ":3777/api/"
        Else : Address = "http://" & IPS_IP & ":3777/api/"
        End If

        'Create Basic Authentication Base64 String
        Base64Login = IPS_User & ":" & IPS_Password
        ' Encoding.Default is the system ANSI code page, so non-ASCII characters in the user name
        ' or password are encoded with it before Base64.
        Base64Login = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Base64Login))

        'Build WebRequest und Response
        Dim request As WebRequest = WebRequest.Create(Address)
        request.Headers.Add("Authorization", "Basic " & Base64Login)
        request.Method = "Post"
        Dim response As WebResponse
        ' IPS_Method and IPS_Params are pasted in without escaping, so IPS_Params must already be
        ' JSON values separated by commas. For example, "12345,true" yields "params":[12345,true].
        Dim IPSCommand As String = "{""jsonrpc"":""2.0"",""method"":""" & IPS_Method & """,""params"":[" & IPS_Params & "],""id"":""null""}"
        Dim writer As StreamWriter
        Dim reader As StreamReader

        Dim result As IPS_Request_Response
        'Los geht's
        Try
            'Create JSON Command
            writer = New StreamWriter(request.GetRequestStream())
            writer.Write(IPSCommand)
            ' Closing the writer flushes the body and closes the request stream, which must happen
            ' before GetResponse sends the request.
            writer.Close()

            'Execute Command
            response = request.GetResponse()

            'Get Response
            reader = New StreamReader(response.GetResponseStream())
            JSONData = reader.ReadToEnd()
            reader.Close()
            response.Close()

            ' Reply keys map to IPS_Request_Response properties by name, and result is Object so
            ' any JSON type passes through.
            result = jss.Deserialize(Of IPS_Request_Response)(JSONData)
            ReturnValue = result.result

        Catch ex As Exception
            ReturnValue = "IPS Comm. Fault"
        End Try
        Return ReturnValue
    End Function

    Public Function IPS_MessageSink(ByVal IPS_IP As String, ByVal IPS_User As String, ByVal IPS_Password As String, ByVal SSL As Boolean)
        Dim MyResult As Object
        Dim Base64Login As String
        Dim JSONData As String
        Dim Address As String

        Dim jss As New JavaScriptSerializer
        'Validate SSL Certificates
        ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptCert

        Select Case SSL
            Case True
                Address = "https://" & IPS_IP & ":3777/api/"
            Case Else
                Address = "http://" & IPS_IP & ":3777/api/"
        End Select

        'Create Basic Authentication Base64 String
        Base64Login = IPS_User & ":" & IPS_Password
        Base64Login = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Base64Login))

        'Build WebRequest und Response
        Dim request As WebRequest = WebRequest.Create(Address)
        request.Headers.Add("Authorization", "Basic " & Base64Login)
        request.Method = "Post"
        Dim response As WebResponse
        ' Requests changes after TimeStamp, so each poll continues from where the previous
        ' successful one ended.
        Dim IPSCommand As String = "{""jsonrpc"":""2.0"",""method"":""IPS_GetSnapshotChanges"",""params"":[" & TimeStamp & "],""id"":""null""}"
        Dim writer As StreamWriter
        Dim reader As StreamReader
        Dim result As IPS_SnapShot
        'Los geht's
        Try
            'Create JSON Command
            writer = New StreamWriter(request.GetRequestStream())
            writer.Write(IPSCommand)
            writer.Close()

            'Execute Command
            response = request.GetResponse()

            'Get Response
            reader = New StreamReader(response.GetResponseStream())
            JSONData = reader.ReadToEnd()
            reader.Close()
            response.Close()

            ' A null or missing result array makes the Length check throw, which lands in the
            ' Catch and is treated as no data. A Length of zero converts to False and takes the
            ' Else branch.
            result = jss.Deserialize(Of IPS_SnapShot)(JSONData)
            'Check result object for valid data
            If result.result.Length Then
                'New Data
                MyResult = result.result
                MSValidData = True
                ' Advances the cursor to the last entry. With entries stamped 100, 105 and 107,
                ' the next poll sends 107.
                TimeStamp = result.result(result.result.Length - 1).TimeStamp
            Else
                MyResult = Nothing
                MSValidData = False
            End If

        Catch ex As Exception
            MyResult = Nothing
            MSValidData = False
        End Try
        Return MyResult
    End Function

    ''' <summary>
    ''' Accepts a certificate only when default validation reported no policy errors, so HTTPS still
    ''' rejects certificates that fail that check.
    ''' </summary>
    Private Function AcceptCert(ByVal sender As Object, ByVal cert As X509Certificate, ByVal chain As X509Chain, ByVal errors As SslPolicyErrors) As Boolean
        Return errors = SslPolicyErrors.None
    End Function
End Class

''' <summary>
''' Shape of a generic JSON-RPC reply for JavaScriptSerializer, which needs a parameterless
''' constructor and settable properties named like the JSON keys.
''' </summary>
Public Class IPS_Request_Response
    Private myresult As Object
    Private myid As Object
    Private myjsonrpc As String

    Public Property result As Object
        Get
            Return myresult
        End Get
        Set(ByVal value As Object)
            myresult = value
        End Set
    End Property

    Public Property id As Object
        Get
            Return myid
        End Get
        Set(ByVal value As Object)
            myid = value
        End Set
    End Property

    Public Property jsonrpc As String
        Get
            Return myjsonrpc
        End Get
        Set(ByVal value As String)
            myjsonrpc = value
        End Set
    End Property
End Class

''' <summary>
''' One change entry from a snapshot poll. IPS_MessageSink reads TimeStamp from the last entry to
''' advance its cursor.
''' </summary>
Public Class IPS_Result
    Private myMessage As Integer
    Private mySenderID As Integer
    Private myTimeStamp As Integer
    Private myData As Object

    Public Property Message As Integer
        Get
            Return myMessage
        End Get
        Set(ByVal value As Integer)
            myMessage = value
        End Set
    End Property

    Public Property SenderID As Integer
        Get
            Return mySenderID
        End Get
        Set(ByVal value As Integer)
            mySenderID = value
        End Set
    End Property

    Public Property TimeStamp As Integer
        Get
            Return myTimeStamp
        End Get
        Set(ByVal value As Integer)
            myTimeStamp = value
        End Set
    End Property

    Public Property Data As Object
        Get
            Return myData
        End Get
        Set(ByVal value As Object)
            myData = value
        End Set
    End Property
End Class

''' <summary>
''' Reply shape for the snapshot poll. The result member is typed as an IPS_Result array so that
''' entries deserialize into that class.
''' </summary>
Public Class IPS_SnapShot
    Private myresult As IPS_Result()
    Private myid As Object
    Private myjsonrpc As String

    Public Property result As IPS_Result()
        Get
            Return myresult
        End Get
        Set(ByVal value As IPS_Result())
            myresult = value
        End Set
    End Property

    Public Property id As Object
        Get
            Return myid
        End Get
        Set(ByVal value As Object)
            myid = value
        End Set
    End Property

    Public Property jsonrpc As String
        Get
            Return myjsonrpc
        End Get
        Set(ByVal value As String)
            myjsonrpc = value
        End Set
    End Property
End Class
