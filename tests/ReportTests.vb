''' <summary>
''' Checks the program's reports on weighings seeded straight into vazeni. The label editor in SetUp
''' writes stitek.frx, and Button4 of the overview prints either the selected weighing as a label
''' or, after a Yes, the whole overview. Layouts and printouts are files in the program's folder,
''' where the tests read them.
''' </summary>
Public Class ReportTests
    Private Shared Function InFolder(ByVal name As String) As String
        Return IO.Path.Combine(Application.StartupPath, name)
    End Function

    Private Shared Sub AddWeighing(ByVal spz As String, ByVal mate As Integer, ByVal zakaznik As String)
        ' @p0 fills both datum and prijezd, so every weighing is dated now until a test moves
        ' prijezd.
        Sql("INSERT INTO vazeni (datum, spz, prijezd, phm, zakaznik, naklad, mate, zak) VALUES (@p0, @p1, @p0, @p2, @p3, @p4, @p5, @p6)",
            Now, spz, 1000D, zakaznik, "", mate, -1)
    End Sub

    ''' <summary>The label editor writes stitek.frx naming the data source and its fields.</summary>
    <Fact>
    Sub LabelEditorWritesLayout()
        ResetDatabase()
        AddWeighing("1A1", 1, "Z")
        Dim main As Form1 = StartMainForm()
        Dim settings As New SetUp
        Try
            ' The old layout is deleted first, so the checks can only pass on a file this click
            ' wrote.
            IO.File.Delete(InFolder("stitek.frx"))
            settings.Show()
            settings.Button2.PerformClick()
            Dim layout As String() = IO.File.ReadAllLines(InFolder("stitek.frx"))
            Assert.Equal("DataSource: stitky", layout(0))
            Assert.Subset(layout.ToHashSet(), {"Field: spz", "Field: phm", "Field: rozdil", "Field: VyberOD", "Field: VyberDO"}.ToHashSet())
        Finally
            settings.Dispose()
            main.Dispose()
        End Try
    End Sub

    ''' <summary>Tisk prints the selected label, or after Yes the whole overview; a missing layout is named.</summary>
    <Fact>
    Sub PrintLabelOverviewAndMissingLayout()
        ResetDatabase()
        AddWeighing("DRUHY", 2, "A")
        AddWeighing("PRVNI", 0, "B")
        AddWeighing("STARY", 0, "C")
        ' STARY is moved three days back so that the overview leaves it out, as checked below.
        Sql("UPDATE vazeni SET prijezd=@p0 WHERE spz='STARY'", Today.AddDays(-3))
        Sql("INSERT INTO material (popis, pozn) VALUES ('Štěrk', '')")
        Dim main As Form1 = StartMainForm()
        Dim settings As New SetUp
        Dim overview As New prehledy
        Try
            settings.Show()
            settings.Button2.PerformClick()
            settings.Button4.PerformClick()
            ' With prehled.frx removed, the overview behind RadioButton1 has no layout, while the
            ' one behind RadioButton2, printed to prehledm.prn, still has one.
            IO.File.Delete(InFolder("prehled.frx"))
            overview.Show()
            overview.prehled.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "DRUHY").Selected = True
            ' A selected row prints as a label with no message box at all.
            Assert.Equal("", MessagesOf(Sub() overview.Button4.PerformClick()))
            Dim label As String = IO.File.ReadAllText(InFolder("stitek.prn"))
            Assert.Contains("spz: DRUHY", label)
            Assert.DoesNotContain("PRVNI", label)

            overview.prehled.SelectedItems.Clear()
            overview.RadioButton2.Checked = True
            Assert.Equal("Nebyla vybrána položka tisknout celý přehled?" & vbLf, MessagesOf(Sub() overview.Button4.PerformClick(), DialogResult.Yes))
            Dim byMaterial As String = IO.File.ReadAllText(InFolder("prehledm.prn"))
            ' PRVNI must appear at or after index 0 and before DRUHY, so it is both present and
            ' earlier.
            Assert.InRange(byMaterial.IndexOf("spz: PRVNI"), 0, byMaterial.IndexOf("spz: DRUHY"))
            Assert.DoesNotContain("STARY", byMaterial)
            ' The whole overview keeps to the chosen material too.
            Sql("UPDATE vazeni SET mate=(SELECT id FROM material) WHERE spz='DRUHY'")
            ' Index 1 is taken to be the one material added above, which DRUHY alone now carries.
            overview.zboziSelect.SelectedIndex = 1
            MessagesOf(Sub() overview.Button4.PerformClick(), DialogResult.Yes)
            Assert.Equal("spz: DRUHY", IO.File.ReadAllLines(InFolder("prehledm.prn")).Single(Function(line) line.StartsWith("spz: ")))

            overview.RadioButton1.Checked = True
            ' EndsWith allows other messages, such as the question, to come before the
            ' missing-layout one.
            Assert.EndsWith("Nebyl nalezen formulář přehledu, prosím vytvořte ho v nastavení aplikace." & vbLf,
                            MessagesOf(Sub() overview.Button4.PerformClick(), DialogResult.Yes))
        Finally
            overview.Dispose()
            settings.Dispose()
            main.Dispose()
        End Try
    End Sub
End Class
