Public Class ConnectTests

    <Fact>
    Public Sub ConnectEnablesTheUnitCommandsAndReconnectsAfterDisconnect()
        Dim f As ElveRix.Form1 = Start()
        Using unit As New Unit("COM7")
            Try
                Assert.True(Connect("COM7"))
                Assert.True(f.ReadToolStripMenuItem.Enabled)
                Assert.True(f.WriteToolStripMenuItem.Enabled)
                Assert.True(f.VerifyToolStripMenuItem.Enabled)
                Assert.True(f.DisconnectToolStripMenuItem.Enabled)
                Assert.NotEqual(0, f.hComm)

                f.DisconnectToolStripMenuItem.PerformClick()
                Assert.Equal(0, f.hComm)
                Assert.False(f.ConnectToolStripMenuItem.Checked)
                ' The unit freed the socket, so a new session (another socket number) gets in; a
                ' second click during the handshake changes nothing.
                Assert.True(Connect("COM7", True))
                Assert.NotEqual(0, f.hComm)
                Assert.Empty(Messages)
            Finally
                f.DisconnectToolStripMenuItem.PerformClick()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordOrModelIsRefusedAndLeavesTheProgramDisconnected()
        Dim f As ElveRix.Form1 = Start()
        Using unit As New Unit("COM8", "YW00", "secret")
            Assert.False(Connect("COM8"))
            Assert.Equal({Global.ElveRix.My.Resources.comm_password_error}, Messages)
            Assert.Equal(0, f.hComm)
        End Using
        For Each other As String In {"HW00", "YX00"}
            Messages.Clear()
            Using unit As New Unit("COM9", other)
                Assert.False(Connect("COM9"))
                Assert.Single(Messages)
                Assert.Contains(Messages(0), {Global.ElveRix.My.Resources.comm_ignore_model, Global.ElveRix.My.Resources.comm_ignore_select})
                Assert.Equal(0, f.hComm)
            End Using
        Next
    End Sub

End Class
