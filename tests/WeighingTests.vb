''' <summary>
''' Drives the main form's weighing panel as an operator would: fill in registration, weight,
''' customer and material, click Button1 to save, then check the prehled list and the vazeni table
''' through Sql. Selecting an open weighing in prehled switches the panel to departure, and the next
''' save completes that weighing and removes it from the list. Other tests cover validation
''' messages, a failed save, the Button2 reset, the on-screen keyboard, manual entry, the error log
''' and the prehledy overview with its filters. Each test resets the database first and disposes the
''' main form in Finally.
''' </summary>
Public Class WeighingTests
    ''' <summary>An arrival, then its departure with the note from insPozn.</summary>
    <Fact>
    Sub ArrivalThenDepartureWithNote()
        ResetDatabase()
        Konfigurace.setKonf("defPozn", "výchozí")
        Sql("INSERT INTO adresy (jmeno, adresa) VALUES (@p0, @p1)", "Stavby a.s.", "Praha")
        Sql("INSERT INTO material (popis, pozn) VALUES (@p0, @p1)", "Štěrk", "")
        Dim main As Form1 = StartMainForm()
        Try
            Dim tw As TimedW = Panel(main)
            tw.regID.Text = "1A2 3456"
            tw.aHm.Text = "12500"
            ' Index 1 picks the single inserted customer and material, the rows the zak and mate
            ' checks below refer to.
            tw.zakaznik.SelectedIndex = 1
            tw.zboziSelect.SelectedIndex = 1
            tw.naklad.Text = "písek"
            tw.Button1.PerformClick()
            ' SubItems 1, 6 and 7 hold the registration, the customer name and the load.
            Assert.Equal({"1A2 3456", "Stavby a.s.", "písek"}, {tw.prehled.Items(0).SubItems(1).Text, tw.prehled.Items(0).SubItems(6).Text, tw.prehled.Items(0).SubItems(7).Text})
            ' An open arrival has its weight in phm, prijezd set and odjezd still null.
            Assert.Equal(12500D, CDec(Sql("SELECT phm FROM vazeni WHERE spz=@p0 AND odjezd IS NULL AND prijezd IS NOT NULL", "1A2 3456")))
            ' The material's description is copied into matepopis, keyed by the material and
            ' customer ids.
            Assert.Equal("Štěrk", Sql("SELECT matepopis FROM vazeni WHERE mate=@p0 AND zak=@p1",
                                      Sql("SELECT id FROM material"), Sql("SELECT id FROM adresy")))

            ' Selecting the open weighing switches the panel to departure and reloads its load
            ' text.
            tw.prehled.Items(0).Selected = True
            Assert.Equal({"Odjezd", "písek"}, {tw.SaveType.Text, tw.naklad.Text})
            ' Konec keeps the note; Uložit hands the edited one back.
            Dim shown As String = ""
            ' Button3 closes without applying, which is why the second opening still shows the
            ' default note from defPozn.
            OnDialog(Sub() tw.BPozn.PerformClick(), "insPozn",
                     Sub(dialog As insPozn)
                         dialog.poznText.Text = "zrušeno"
                         dialog.Button3.PerformClick()
                     End Sub)
            OnDialog(Sub() tw.BPozn.PerformClick(), "insPozn",
                     Sub(dialog As insPozn)
                         shown = dialog.poznText.Text
                         dialog.poznText.Text = "vážil Novák"
                         dialog.Button1.PerformClick()
                     End Sub)
            Assert.Equal("výchozí", shown)
            ' The weight is typed with a comma, and 4500,5 is stored in ohm as 4500.5.
            tw.aHm.Text = "4500,5"
            tw.Button1.PerformClick()
            ' The completed weighing leaves the list of open ones.
            Assert.Equal(0, tw.prehled.Items.Count)
            Assert.Equal(4500.5D, CDec(Sql("SELECT ohm FROM vazeni WHERE odjezd IS NOT NULL")))
            Assert.Equal("vážil Novák", Sql("SELECT poznamka FROM vazeni"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Sub ArrivalNeedsRegistrationAndWeight()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Try
            Dim tw As TimedW = Panel(main)
            ' Registration is checked before weight, and an empty weight and the non-numeric 12 t
            ' give the same message.
            Assert.Equal("Doplňte registrační značku" & vbLf, MessagesOf(Sub() tw.Button1.PerformClick()))
            tw.regID.Text = "1A2 3456"
            tw.aHm.Text = ""
            Assert.Equal("Není načtena hmotnost" & vbLf, MessagesOf(Sub() tw.Button1.PerformClick()))
            tw.aHm.Text = "12 t"
            Assert.Equal("Není načtena hmotnost" & vbLf, MessagesOf(Sub() tw.Button1.PerformClick()))
            Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM vazeni")))
            ' A save that fails says so and keeps the weighing to be saved again.
            tw.aHm.Text = "12500"
            ' With the database unreachable the save reports an error but keeps both fields, so
            ' the same click succeeds on the next try.
            Assert.NotEqual("", MessagesWithoutDatabase(Sub() tw.Button1.PerformClick()))
            Assert.Equal({"1A2 3456", "12500"}, {tw.regID.Text, tw.aHm.Text})
            tw.Button1.PerformClick()
            Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM vazeni WHERE spz=@p0", "1A2 3456")))
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>Nový after choosing a customer and selecting an open weighing makes the next save a new arrival with no customer.</summary>
    <Fact>
    Sub NewAfterSelectingGivesNewArrival()
        ResetDatabase()
        Sql("INSERT INTO adresy (jmeno, adresa) VALUES (@p0, @p1)", "Stavby a.s.", "Praha")
        Dim main As Form1 = StartMainForm()
        Try
            Dim tw As TimedW = Panel(main)
            tw.regID.Text = "1A1"
            tw.aHm.Text = "100"
            tw.Button1.PerformClick()
            tw.zakaznik.SelectedIndex = 1
            tw.prehled.Items(0).Selected = True
            ' A customer is chosen and the open weighing selected before Button2, so the reset
            ' must clear both the departure mode and the customer.
            tw.Button2.PerformClick()
            Assert.Equal({"Příjezd", "", "False"}, {tw.SaveType.Text, tw.regID.Text, tw.regID.ReadOnly.ToString})
            tw.regID.Text = "2B2"
            tw.aHm.Text = "200"
            tw.Button1.PerformClick()
            ' Two open weighings remain, so the first was not completed by being selected.
            Assert.Equal(2L, CLng(Sql("SELECT COUNT(*) FROM vazeni WHERE odjezd IS NULL")))
            ' With no customer chosen, zak is stored as -1.
            Assert.Equal(-1L, CLng(Sql("SELECT zak FROM vazeni WHERE spz=@p0", "2B2")))
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>The keyboard types into the focused box, into the weight only in manual entry.</summary>
    <Fact>
    Sub KeyboardTypesIntoFocusedBox()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Try
            Dim tw As TimedW = Panel(main)
            tw.keybButt.PerformClick()
            ' keybButt opens the keyboard, which the panel keeps in its private keyb field.
            Dim keys As klavesnice = Field(tw, "keyb")
            Dim press = Sub(key As String) keys.klavesy.Controls.Cast(Of Button)().First(Function(b) b.Text = key).PerformClick()
            tw.regID.Focus()
            ' The short pump lets the focus events run so the keyboard targets regID.
            Pump(100)
            press("A")
            press("7")
            press("Mezera")
            press("<-")
            ' Mezera adds a space and <- removes it again, which leaves A7.
            Assert.Equal("A7", tw.regID.Text)
            tw.aHm.Focus()
            Pump(100)
            press("5")
            ' Typing appends to the box's existing text, which gives 05.
            Assert.Equal("05", tw.aHm.Text)
            konstanty.RucniVstup = False
            tw.naklad.Focus()
            Pump(100)
            tw.aHm.Focus()
            Pump(100)
            ' With manual entry off, focusing aHm leaves the target on naklad, so B lands there.
            press("B")
            Assert.Equal("B", tw.naklad.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>With manual entry on, the weight is typed in and no port is opened.</summary>
    <Fact>
    Sub ManualEntryTakesTypedWeightAndOpensNoPort()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        Try
            Dim tw As TimedW = Panel(main)
            Assert.False(tw.aHm.ReadOnly)
            Assert.False(CType(Field(main, "SP"), IO.Ports.SerialPort).IsOpen)
            ' Manual entry stays on after ResetDatabase here, so the port stays closed and Timer1
            ' stays off.
            Assert.False(tw.Timer1.Enabled)
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>A failed command writes its SQL to the day's log.</summary>
    <Fact>
    Sub FailedCommandIsLogged()
        ResetDatabase()
        Dim main As Form1 = StartMainForm()
        ' The log name joins year, month and day without zero padding, so month 3 and day 7 add 37
        ' after the year.
        Dim logFile As String = IO.Path.Combine(Application.StartupPath, "log", "log-" & Now.Year & Now.Month & Now.Day & ".txt")
        Dim list As New kategorie
        Try
            ' Deleting any earlier log means the assertion sees only this run's entry.
            If IO.File.Exists(logFile) Then IO.File.Delete(logFile)
            MessagesWithoutDatabase(Sub() list.Show())
            Assert.Contains("Chyba vykonání příkazu: SELECT * FROM kategorie order by popis", IO.File.ReadAllText(logFile))
        Finally
            list.Dispose()
            main.Dispose()
        End Try
    End Sub

    ''' <summary>The overview lists the chosen days' weighings with their difference.</summary>
    <Fact>
    Sub OverviewListsChosenDaysWithDifference()
        ResetDatabase()
        Sql("INSERT INTO adresy (jmeno, adresa) VALUES (@p0, @p1)", "Stavby a.s.", "Praha")
        Dim zak As Object = Sql("SELECT id FROM adresy")
        Dim insert As String = "INSERT INTO vazeni (datum, spz, prijezd, phm, odjezd, ohm, zakaznik, naklad, zak) VALUES (@p0, @p1, @p0, @p2, @p0, @p3, @p5, @p5, @p4)"
        Sql(insert, Today.AddDays(-1).AddHours(8), "VCERA", 1000D, 3500.25D, zak, "")
        Sql(insert, Today.AddHours(9), "DNES", 14000D, 5000D, zak, "")
        ' VCERA is yesterday's weighing, while DNES and JINY are today's. JINY has zak -1, so it
        ' belongs to no customer.
        Sql(insert, Today.AddHours(10), "JINY", 100D, 200D, -1, "")
        Dim main As Form1 = StartMainForm()
        Dim overview As New prehledy
        Try
            overview.Show()
            ' The overview opens on today's weighings, which are DNES and JINY.
            Assert.Equal(2, overview.prehled.Items.Count)
            overview.zakaznik.SelectedIndex = 1
            overview.Button1.PerformClick()
            ' The difference is ohm minus phm: 5000 - 14000 = -9000.
            Assert.Equal({"DNES", "-9000"}, {overview.prehled.Items(0).SubItems(1).Text, overview.prehled.Items(0).SubItems(6).Text})
            Assert.Equal(1, overview.prehled.Items.Count)

            overview.datumod.Value = Today.AddDays(-1)
            overview.datumdo.Value = Today.AddDays(-1)
            overview.Button1.PerformClick()
            ' Here 3500.25 - 1000 = 2500.25, shown with a comma.
            Assert.Equal({"VCERA", "3500,25", "2500,25"}, {overview.prehled.Items(0).SubItems(1).Text, overview.prehled.Items(0).SubItems(5).Text, overview.prehled.Items(0).SubItems(6).Text})
            Assert.Equal(1, overview.prehled.Items.Count)

            overview.datumod.Value = Today
            ' A start date later than the end date brings up the message and leaves the previous
            ' list in place.
            Assert.Equal("Datum DO je vetší než datum OD" & vbLf, MessagesOf(Sub() overview.Button1.PerformClick()))
            Assert.Equal("VCERA", overview.prehled.Items(0).SubItems(1).Text)
        Finally
            overview.Dispose()
            main.Dispose()
        End Try
    End Sub
End Class
