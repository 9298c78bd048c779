' Loads stored settings into the form's controls, writes them back on save, and opens FastReport
' templates in the designer with sample data. Settings are read and written by key through getKonf
' and setKonf. Each report button loads its .frx template from the application folder if it
' exists. It then fills a "stitky" table with one row from vazeni plus extra columns, registers
' that table and opens the designer.
Imports System.Drawing.Printing

Public Class SetUp

    Private Sub SetUp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' COMPort and Proto are parsed straight with CInt, falling back to "1" and "0" when the
        ' key is absent, whereas CasTime below is checked with IsNumeric first.
        PortNo.Value = CInt(getKonf("COMPort", "1").Trim())
        Proto.SelectedIndex = CInt(getKonf("Proto", "0").Trim())
        ' An empty or non-numeric CasTime leaves the control at its designer value.
        If getKonf("CasTime", "") <> "" Then
            If IsNumeric(getKonf("CasTime", "")) Then CasTime.Value = CInt(getKonf("CasTime", ""))
        End If
        defPozn.Text = getKonf("defPozn", "")
        ' The box is ticked only for the exact string "1", the value Button1 writes for a checked
        ' box.
        rVstup.Checked = getKonf("rVstup", "") = "1"
    End Sub

    Private Sub fillPrinter(ByVal field As ComboBox, Optional ByVal prName As String = "")
        field.Items.Clear()
        Dim i As Integer = 0
        Dim sel As Integer = 0
        For Each s In Printing.PrinterSettings.InstalledPrinters
            field.Items.Add(s)
            If prName = s Then
                sel = i
            End If
            i += 1
        Next
        field.SelectedIndex = sel
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Using And rather than AndAlso makes every setKonf call run, so all keys are written even
        ' if an earlier one fails; the form closes only when all five return True.
        If setKonf("COMPort", CStr(PortNo.Value)) And _
            setKonf("Proto", CStr(Proto.SelectedIndex)) And _
            setKonf("defPozn", defPozn.Text) And _
            setKonf("rVstup", CStr(IIf(rVstup.Checked, "1", "0"))) And _
            setKonf("CasTime", CStr(CasTime.Value)) Then Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim rpt As New FastReport.Report

        ' When the template is missing, only the path is assigned, so the designer opens an empty
        ' report tied to that file name.
        If IO.File.Exists(Form1.AppStartupPath & "\stitek.frx") Then
            rpt.Load(Form1.AppStartupPath & "\stitek.frx")
        Else
            rpt.FileName = Form1.AppStartupPath & "\stitek.frx"
        End If

        Dim conn As New System.Data.SqlServerCe.SqlCeConnection(database.ConnString)
        Try
            conn.Open()
            Dim ds As New DataSet
            ' TOP 1 gives a single sample row. The constant columns rozdil, VyberOD and VyberDO
            ' exist only in this query, giving the template those fields to bind to.
            Dim sqlda As New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT TOP 1 *, 0 as rozdil, '' as VyberOD, '' as VyberDO FROM vazeni", conn)
            sqlda.MissingMappingAction = MissingMappingAction.Passthrough
            ' Add lets Fill create the "stitky" table and its columns from the query result
            ' without a predefined schema.
            sqlda.MissingSchemaAction = MissingSchemaAction.Add
            sqlda.Fill(ds, "stitky")
            rpt.RegisterData(ds, "stitky")
            rpt.GetDataSource("stitky").Enabled = True
            rpt.Prepare(True)
            rpt.Design()
        Catch ex As Exception
            ' Errors are logged with their stack trace and shown to the user; the Finally block
            ' closes the connection on both paths.
            log.WriteLog(ex.Message & vbCr & vbCr & ex.StackTrace)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim rpt As New FastReport.Report

        If IO.File.Exists(Form1.AppStartupPath & "\prehled.frx") Then
            rpt.Load(Form1.AppStartupPath & "\prehled.frx")
        Else
            rpt.FileName = Form1.AppStartupPath & "\prehled.frx"
        End If

        Dim conn As New System.Data.SqlServerCe.SqlCeConnection(database.ConnString)
        Try
            conn.Open()
            Dim ds As New DataSet
            ' Same as Button2, but the sample row is the first in zakaznik, mate, datum order.
            Dim sqlda As New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT TOP 1 *, 0 as rozdil, '' as VyberOD, '' as VyberDO FROM vazeni order by zakaznik, mate, datum", conn)
            sqlda.MissingMappingAction = MissingMappingAction.Passthrough
            sqlda.MissingSchemaAction = MissingSchemaAction.Add
            sqlda.Fill(ds, "stitky")
            rpt.RegisterData(ds, "stitky")
            rpt.GetDataSource("stitky").Enabled = True
            rpt.Prepare(True)
            rpt.Design()
        Catch ex As Exception
            log.WriteLog(ex.Message & vbCr & vbCr & ex.StackTrace)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim rpt As New FastReport.Report

        If IO.File.Exists(Form1.AppStartupPath & "\prehledm.frx") Then
            rpt.Load(Form1.AppStartupPath & "\prehledm.frx")
        Else
            rpt.FileName = Form1.AppStartupPath & "\prehledm.frx"
        End If

        Dim conn As New System.Data.SqlServerCe.SqlCeConnection(database.ConnString)
        Try
            conn.Open()
            Dim ds As New DataSet
            ' VyberOD and VyberDO carry the current time as sample text, concatenated into the
            ' query as string literals.
            Dim sqlda As New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT TOP 1 *, 0 as rozdil, '" & Now.ToLongTimeString & "' as VyberOD, '" & Now.ToLongTimeString & "' as VyberDO FROM vazeni order by zakaznik, mate, datum", conn)
            sqlda.MissingMappingAction = MissingMappingAction.Passthrough
            sqlda.MissingSchemaAction = MissingSchemaAction.Add
            sqlda.Fill(ds, "stitky")
            rpt.RegisterData(ds, "stitky")
            rpt.GetDataSource("stitky").Enabled = True
            rpt.Prepare(True)
            rpt.Design()
        Catch ex As Exception
            log.WriteLog(ex.Message & vbCr & vbCr & ex.StackTrace)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        Finally
            conn.Close()
        End Try
    End Sub
End Class
