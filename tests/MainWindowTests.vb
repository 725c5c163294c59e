Imports RenleTro

''' <summary>The main window's jobs, run as an operator runs them.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_ConnectsReaderAndCore_AndScansARunTagGreen()
        Using s As New Station()
            Assert.True(s.Online())
            Assert.Equal("Reader: ONLINE", s.Form.lblReaderStatus.Text)
            Assert.Equal("Dock 1", s.Form.lblStationName.Text)

            s.StartRun("R1")
            Assert.Equal("Scanning for Run Num :  R1", s.Form.lblRdrState.Text)

            s.Read(1, Station.VTag(1001))
            Assert.True(WaitFor(Function() s.Rows().Any(Function(r) r.DefaultCellStyle.BackColor = Color.LightGreen)))
            Assert.Equal("1 / 1 Tags", s.Form.lblCount.Text)
            Assert.Empty(s.Dialogs.Messages)
        End Using
    End Sub

End Class
