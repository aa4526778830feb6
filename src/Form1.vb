''' <summary>
''' Sends a command with its parameters to an IPS server over JSON-RPC and shows the reply, and on a
''' second button polls the server's message sink and shows the first data item from one message and
''' sender pair. Both handlers use one shared IPS_JSONRPC instance, whose MSValidData and TimeStamp
''' are read after each sink call.
''' </summary>
Public Class Form1
    Dim IPS_Comm As New IPS_JSONRPC
    Private Sub btSenden_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSenden.Click
        Dim Result As Object = IPS_Comm.IPS_Request(tbIPS_IP.Text, tbBenutzer.Text, tbPassword.Text, tbBefehl.Text, tbParameter.Text, cbSSL.Checked)
        ' An object or array result shows as its JSON text.
        If TypeOf Result Is ICollection Then Result = New System.Web.Script.Serialization.JavaScriptSerializer().Serialize(Result)
        Receive.Text = Result
    End Sub

    Private Sub btStartStop_MessageSink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStartStop_MessageSink.Click
        Dim Result As Object

        Result = IPS_Comm.IPS_MessageSink(tbIPS_IP.Text, tbBenutzer.Text, tbPassword.Text, cbSSL.Checked)
        ' Result is cast to an IPS_Result array only when MSValidData is True, so an invalid reply
        ' skips the loop.
        If IPS_Comm.MSValidData = True Then
            For Each Answer As IPS_Result In CType(Result, IPS_Result())
                If Answer.Message = 10603 Then
                    If Answer.SenderID = 40711 Then
                        tbReceiveMS.Text = Answer.Data(0)
                    End If
                End If
            Next
        End If
        ' This runs even when the reply was invalid, so the timestamp updates on every click.
        tbTimeStamp.Text = IPS_Comm.TimeStamp
    End Sub
End Class
