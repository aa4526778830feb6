Public Class JobTests
    Implements IClassFixture(Of StandInServer)

    Private Shared Function OpenForm(ByVal password As String) As Form1
        Dim form As New Form1
        form.Show()
        form.tbIPS_IP.Text = "127.0.0.1"
        form.tbBenutzer.Text = StandInServer.User
        form.tbPassword.Text = password
        Return form
    End Function

    Private Shared Function Send(ByVal form As Form1, ByVal method As String, ByVal params As String) As String
        form.TabControl1.SelectedTab = form.TabPage1
        form.tbBefehl.Text = method
        form.tbParameter.Text = params
        form.btSenden.PerformClick()
        Return form.Receive.Text
    End Function

    Private Shared Sub Poll(ByVal form As Form1)
        form.TabControl1.SelectedTab = form.TabPage2
        form.btStartStop_MessageSink.PerformClick()
    End Sub

    <Fact>
    Public Sub RequestResponse_SetValueThenGetValue()
        Using form = OpenForm(StandInServer.Password)
            ' Each SetValue also records one message with a TimeStamp one above the previous
            ' message count.
            Assert.Equal("True", Send(form, "SetValue", "40711, 21.5"))
            Assert.Equal("21.5", Send(form, "GetValue", "40711"))
            ' A result that is an array of objects shows as JSON text.
            Assert.StartsWith("[{""Message"":10603,""SenderID"":40711,", Send(form, "IPS_GetSnapshotChanges", "0"))
        End Using
    End Sub

    <Fact>
    Public Sub RequestResponse_WrongPasswordShowsCommFault()
        Using form = OpenForm("wrong")
            Assert.Equal("IPS Comm. Fault", Send(form, "IPS_RunScript", "55145"))
        End Using
    End Sub

    <Fact>
    Public Sub MessageSink_ShowsNewestValueOf40711AndTimeStamp()
        Using form = OpenForm(StandInServer.Password)
            Poll(form)
            ' Earlier tests may have left messages, so later stamps are counted from this one.
            Dim reached = CInt(form.tbTimeStamp.Text)
            Send(form, "SetValue", "40711, 33")
            Poll(form)
            Assert.Equal("33", form.tbReceiveMS.Text)
            Assert.Equal(CStr(reached + 1), form.tbTimeStamp.Text)

            ' No change since: the empty reply keeps both.
            Poll(form)
            Assert.Equal("33", form.tbReceiveMS.Text)
            Assert.Equal(CStr(reached + 1), form.tbTimeStamp.Text)

            ' Another variable's change moves the time stamp only.
            Send(form, "SetValue", "40712, 7")
            Poll(form)
            Assert.Equal("33", form.tbReceiveMS.Text)
            Assert.Equal(CStr(reached + 2), form.tbTimeStamp.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MessageSink_FailedPollKeepsTimeStamp()
        Dim comm As New IPS_JSONRPC.IPS_JSONRPC
        comm.IPS_Request("127.0.0.1", StandInServer.User, StandInServer.Password, "SetValue", "40711, 1", False)
        ' Polling first gives a known TimeStamp to compare after the failing poll.
        comm.IPS_MessageSink("127.0.0.1", StandInServer.User, StandInServer.Password, False)
        Assert.True(comm.MSValidData)
        Dim reached = comm.TimeStamp
        ' The wrong password gets a 401, so this poll must not move TimeStamp.
        comm.IPS_MessageSink("127.0.0.1", StandInServer.User, "wrong", False)
        Assert.False(comm.MSValidData)
        Assert.Equal(reached, comm.TimeStamp)
    End Sub
End Class
