Public Class MainWindowTests

    <Fact>
    Public Sub StartUpConnectsAndLoadsSettings()
        Dim frm As New frmMain
        Try
            Assert.Equal("Successfully connected to database", frm.pnlInformation.Text)
            Assert.Equal(ConnectionState.Open, frm.DatabaseConnection.State)
            Assert.Equal(0.1F, sngGSTRate)
            Assert.True(frm.mnuCRMModule.Enabled And frm.lstModules.Enabled)
        Finally
            frm.DatabaseConnection.Close()
            frm.Dispose()
        End Try
    End Sub

End Class
