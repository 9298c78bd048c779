<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Sub MainFormShowsTrialDaysMacAndVersionWithThePanel()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Try
            Assert.Equal("Trial verze zbývá : 30", main.TSVersion.Text)
            Assert.Equal("Mac adresa: " & Konfigurace.FyMacAddr, main.TSAdapter.Text)
            Assert.Equal("Verze: " & Application.ProductVersion, main.TSVer.Text)
            Assert.NotNull(Panel(main))
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
