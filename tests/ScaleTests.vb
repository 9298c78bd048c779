Public Class ScaleTests
    ''' <summary>What the scale stand-in sends on COM7 appears as weight and status on the panel.</summary>
    <Theory>
    <InlineData(0, "US", "1250.5", "1250.5", "U")>
    <InlineData(1, "ST", "1250.5", "1250,5", "ST")>
    <InlineData(2, "US", "1250.5", "1250,5", "US")>
    <InlineData(3, "US", "1250.5", "1250,5", "US")>
    <InlineData(4, "US", "1250", "1250", "")>
    <InlineData(5, "US", "1250", "1250", "US")>
    Sub ScaleWeightAndStatusReachThePanel(ByVal protocol As Integer, ByVal status As String, ByVal weight As String, ByVal shownWeight As String, ByVal shownStatus As String)
        ' The expected texts show how each protocol reshapes one reading. Protocol 0 keeps the
        ' decimal point and shows only U of US. Protocols 1 to 3 turn the point into a comma, and
        ' protocol 4 shows no status.
        ResetDatabase(manualEntry:=False)
        Konfigurace.setKonf("COMPort", "7")
        Konfigurace.setKonf("Proto", CStr(protocol))
        Dim portScript As String = IO.Path.GetFullPath(IO.Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "scale", "port.sh"))
        Dim scale As Process = Process.Start("bash", String.Join(" ", portScript, "COM7", protocol, weight, status))
        ' The event thread reads this local through its lambda, so clearing it lets that thread
        ' end.
        Dim raising As Boolean = True
        Dim main As Form1 = Nothing
        Try
            Pump(5000, Function() IO.File.Exists("COM7"))
            main = StartMainForm()
            Dim port As IO.Ports.SerialPort = Field(main, "SP")
            Assert.True(port.IsOpen)
            ' Mono never raises DataReceived on Linux: the same stand-in as in the started program
            ' raises it, until the test ends.
            Dim events As New Threading.Thread(Sub() Global.Scale.SerialEvents.Raise(Function() raising))
            events.IsBackground = True
            events.Start()
            Dim tw As TimedW = Panel(main)
            Dim shown As String() = {}
            Pump(8000, Function()
                           ' shown is refreshed on every poll, so the final assertion reports the
                           ' last panel text even when the wait runs out.
                           shown = {tw.aHm.Text, tw.Stat.Text}
                           Return shown(0) = shownWeight AndAlso shown(1) = shownStatus
                       End Function)
            raising = False
            Pump(5000, Function() Not events.IsAlive)
            Assert.Equal({shownWeight, shownStatus}, shown)
        Finally
            ' Cleared again so a failed assertion does not leave the event thread raising.
            raising = False
            If main IsNot Nothing Then
                CType(Field(main, "SP"), IO.Ports.SerialPort).Close()
                main.Dispose()
            End If
            scale.Kill()
            scale.WaitForExit()
        End Try
    End Sub

    <Fact>
    Sub PortWithoutScaleShowsCheckPortMessage()
        ResetDatabase(manualEntry:=False)
        Konfigurace.setKonf("COMPort", "8")
        Dim main As Form1 = Nothing
        Try
            Dim shown As String = MessagesOf(Sub() main = StartMainForm())
            Assert.StartsWith("Překontrolujte nastavení portu." & vbCrLf, shown)
            Assert.Null(Panel(main))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
