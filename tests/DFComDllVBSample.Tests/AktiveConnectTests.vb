Imports System.Net.Sockets

<Collection("Program")>
Public Class AktiveConnectTests
    Private ReadOnly F As ProgramFixture

    Public Sub New(ByVal Fixture As ProgramFixture)
        F = Fixture
    End Sub

    <Fact>
    Public Sub ConnectedTerminals_AreListedAndDescribed()
        Dim Terminals As New List(Of TcpClient)
        F.Run(Sub()
                  ClickNode("Aktive-Connect")
                  Dim Page As AktiveConnect = Pages.AktiveConnect
                  ' Starting the active connection must show no message box.
                  Assert.Empty(WithModal(AddressOf Page.Button1.PerformClick))
                  For i As Integer = 1 To 2
                      ' Two clients connect to port 8000 on loopback, each playing a terminal.
                      Terminals.Add(New TcpClient("127.0.0.1", 8000))
                  Next
                  ' After these three clicks, the channel box holds its prompt entry plus one
                  ' entry per connected client.
                  Page.Button3.PerformClick()
                  Page.Button5.PerformClick()
                  Page.Button5.PerformClick()
                  Assert.Equal({"Kanalauswahl", "Kanal-Nr: 1", "Kanal-Nr: 2"}, Page._cbActiveChannel.Items.Cast(Of String)())
                  ' Index 2 is the second client, so the info text must carry that client's local
                  ' port.
                  Page._cbActiveChannel.SelectedIndex = 2
                  Page.Button4.PerformClick()
                  ' The info text continues after a Chr(0), so only its start is compared.
                  Assert.StartsWith("IP: 127.0.0.1, Port: " & CType(Terminals(1).Client.LocalEndPoint, Net.IPEndPoint).Port.ToString & Chr(0), Page._rtbInfoChannel.Text)
                  Assert.Equal({"DFCStopActiveConnection erfolgreich, Code: 0"}, WithModal(AddressOf Page.Button2.PerformClick))
              End Sub)
        ' The clients are closed only after the UI step has finished.
        Terminals.ForEach(Sub(t) t.Close())
    End Sub

    <Fact>
    Public Sub StartOnAnAddressInUse_ShowsTheError()
        ' Occupying port 8000 first makes the start fail with code 11.
        Dim Other As New TcpListener(Net.IPAddress.Loopback, 8000)
        Other.Start()
        Try
            F.Run(Sub()
                      ClickNode("Aktive-Connect")
                      Assert.Equal({"Fehler bie DFCStartAktiveConnection mit Code: 11"}, WithModal(AddressOf Pages.AktiveConnect.Button1.PerformClick))
                  End Sub)
        Finally
            ' Stopping the listener in Finally frees the port for later tests, even when the
            ' assertion fails.
            Other.Stop()
        End Try
    End Sub
End Class
