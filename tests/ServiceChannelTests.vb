''' <summary>The settings channel end to end: the real client against the running service stand-in.</summary>
Public Class ServiceChannelTests
    <Fact>
    Public Sub NetworkSettingsSaveThroughSetAndReadBack()
        Globals.Serverpath = Site.ServiceFolder
        Dim net As cFurtherSettings.Network = New cFurtherSettings.Network().getNetworkConfiguration()
        Dim before As Integer = net.Remoteport
        ' The Finally writes the old port back, so the seed folder is left as found even if the
        ' read-back fails: with before = 5000 the service gets 5001, the check runs, and 5000 is
        ' saved again.
        Try
            net.Remoteport = before + 1
            net.save()
            ' A new Network object reads the configuration again, so the assertion sees what the
            ' service stored and not the edited object.
            Assert.Equal(before + 1, New cFurtherSettings.Network().getNetworkConfiguration().Remoteport)
        Finally
            net.Remoteport = before
            net.save()
        End Try
    End Sub

    <Fact>
    Public Sub ListSectionsReadAsPairs()
        Globals.Serverpath = Site.ServiceFolder
        Dim names As New List(Of String)
        For Each account As cAccount In New cAccount().getAllAccounts()
            names.Add(account.Accountname)
        Next
        Assert.Contains("alice", names)
        Assert.Contains("bob", names)
        Assert.NotEmpty(New cWhitelist().getWhitelist())
    End Sub
End Class
