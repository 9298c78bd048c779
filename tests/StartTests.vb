<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Sub MainFormShowsTrialDaysMacAndVersionWithThePanel()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Try
            ' After ResetDatabase, the status strip reports 30 trial days left.
            Assert.Equal("Trial verze zbývá : 30", main.TSVersion.Text)
            Assert.Equal("Mac adresa: " & Konfigurace.FyMacAddr, main.TSAdapter.Text)
            Assert.Equal("Verze: " & Application.ProductVersion, main.TSVer.Text)
            Assert.NotNull(Panel(main))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Sub ExpiredTrialShowsMessageAndNoPanel()
        ResetDatabase()
        Dim licence As String = IO.Path.Combine(Application.StartupPath, "licence.cry")
        ' This is the number of seconds since the Unix epoch for a start 31 days ago, one day past
        ' the 30 the first test shows.
        Dim began As Long = (DateTime.UtcNow.AddDays(-31) - New DateTime(1970, 1, 1)).TotalSeconds
        ' The licence file holds the encrypted text trial: followed by those seconds, ending in
        ' CRLF.
        IO.File.WriteAllText(licence, New crypto256().Encrypt("trial:" & began) & vbCrLf)
        Dim main As Form1 = Nothing
        Try
            Dim shown As String = MessagesOf(Sub() main = StartMainForm())
            ' This message ends in a bare LF, while the port message in ScaleTests is followed by
            ' CRLF and more text.
            Assert.Equal("Vaše trial verze již vypršela. Prosím kontaktujte svého dodavatele." & vbLf, shown)
            Assert.Equal("Trial verze vypršela.", main.TSVersion.Text)
            Assert.Null(Panel(main))
        Finally
            main.Dispose()
            ' Removing the licence lets the other tests start again from a fresh trial.
            IO.File.Delete(licence)
        End Try
    End Sub

    ''' <summary>Nastavení → Aplikace stores the settings and the panel is rebuilt with them.</summary>
    <Fact>
    Sub SettingsAreStoredAndPanelRebuilt()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Try
            Dim before As TimedW = Panel(main)
            ' Button1 confirms the dialog. Protocol index 4 is checked later by the name the combo
            ' shows for it.
            OnDialog(Sub() main.VáhyToolStripMenuItem.PerformClick(), "SetUp",
                     Sub(dialog As SetUp)
                         dialog.PortNo.Value = 3
                         dialog.Proto.SelectedIndex = 4
                         dialog.CasTime.Value = 300
                         dialog.defPozn.Text = "bez závad"
                         dialog.Button1.PerformClick()
                     End Sub)
            ' The test waits until Panel returns a non-null instance that differs from the one
            ' held before.
            Pump(3000, Function() Panel(main) IsNot Nothing AndAlso Panel(main) IsNot before)
            Assert.NotSame(before, Panel(main))
            Assert.True(main.Enabled)
            Assert.Equal({3, 4, 300}, {konstanty.ComPort, konstanty.ComProtocol, konstanty.CASTimer})
            ' The dialog never touched rVstup, yet manual entry is on here, and a new SetUp reads
            ' it back as True.
            Assert.True(konstanty.RucniVstup)
            ' A fresh SetUp, filled from the stored settings, shows that every value persisted.
            Dim again As New SetUp
            again.Show()
            Assert.Equal({"3", "Precia Molen", "300", "bez závad", "True"}, {again.PortNo.Value.ToString, again.Proto.Text, again.CasTime.Value.ToString, again.defPozn.Text, again.rVstup.Checked.ToString})
            again.Dispose()
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>The activation dialog shows this machine's MAC and a key that stays the same for it.</summary>
    <Fact>
    Sub ActivationShowsMacAndSameKey()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Dim first As New Licence
        Dim second As New Licence
        Try
            first.Show()
            second.Show()
            Assert.Equal(Konfigurace.FyMacAddr, first.macText.Text)
            Assert.NotEqual("", first.klicText.Text)
            ' Two separate Licence forms show the same non-empty key, so the key does not change
            ' between instances on this machine.
            Assert.Equal(first.klicText.Text, second.klicText.Text)
        Finally
            first.Dispose()
            second.Dispose()
            main.Dispose()
        End Try
    End Sub

    ''' <summary>About shows the name, version and maker.</summary>
    <Fact>
    Sub AboutShowsNameVersionAndMaker()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Dim dialog As New About
        Try
            dialog.Show()
            ' About takes its name, version and maker from the Application properties, with
            ' "Verze: " before the version.
            Assert.Equal({Application.ProductName, "Verze: " & Application.ProductVersion, Application.CompanyName}, {dialog.nazev.Text, dialog.verze.Text, dialog.vyrobce.Text})
        Finally
            dialog.Dispose()
            main.Dispose()
        End Try
    End Sub
End Class
