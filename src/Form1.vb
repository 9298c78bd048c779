' Hosts the main window. On load it checks the licence state for the status strip, reads
' serial-port and timing settings, and fills Panel1 with one TimedW control built on the
' SerialPort. Each settings menu opens its dialog modally and empties Panel1, then bw1 closes the
' current port off the UI thread; bw1's completion handler re-reads settings, builds a new
' SerialPort and adds a fresh TimedW. SP is shared state: LoadConst replaces it, and each TimedW
' receives the instance current when it is created.
Imports System.Net.NetworkInformation
Imports System.Windows.Forms
Imports System.IO.Ports

Public Class Form1
    ''' <summary>
    ''' Captured once when the form is constructed; Form1_Load copies it into konstanty.StartupPath.
    ''' </summary>
    Private StartPath = Application.StartupPath
    Private SP As SerialPort
    Public ReadOnly Property AppStartupPath()
        Get
            Return StartPath
        End Get
    End Property

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        konstanty.StartupPath = StartPath
        Me.WindowState = FormWindowState.Maximized
        'zjištění zda aplikace je trial
        Dim k1 As New Konfigurace
        ' Remaining days are TrialPeriod minus TrialDays; for example 30 and 30 give 0, so the
        ' trial counts as expired and the sub returns before LoadConst, leaving Panel1 without a
        ' TimedW and SP not created.
        If Konfigurace.isTrial Then
            'spočítatm zda neprošla 
            If (Konfigurace.TrialPeriod - Konfigurace.TrialDays) < 1 Then
                TSVersion.Text = "Trial verze vypršela."
                MsgBox("Vaše trial verze již vypršela. Prosím kontaktujte svého dodavatele.", vbExclamation + vbOKOnly, "TRIAL")
                Exit Sub
            End If
        Else
            If Konfigurace.FyMacAddr = Konfigurace.MacAddr Then

            End If
        End If

        If Konfigurace.isTrial Then
            ' Same subtraction as the expiry check; for example 30 and 12 show 18.
            TSVersion.Text = "Trial verze zbývá : " & (Konfigurace.TrialPeriod - Konfigurace.TrialDays)
        Else
            TSVersion.Text = "Plná verze"
            Me.AktivaceToolStripMenuItem.Enabled = False
        End If

        TSAdapter.Text = "Mac adresa: " & Konfigurace.FyMacAddr

        Me.TSVer.Text = "Verze: " & Application.ProductVersion
        ' Must run before the TimedW is built, because LoadConst creates the SerialPort passed to
        ' its constructor.
        LoadConst()

        'nakonec nahodím okno 
        Dim TW As TimedW
        TW = New TimedW(SP)
        TW.Top = 0
        TW.Left = 0
        TW.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        TW.Dock = DockStyle.Fill
        Panel1.Controls.Add(TW)

    End Sub

    Private Sub LoadConst()
        ' Settings come back as strings, falling back to the given defaults; a ComPort of "1"
        ' yields the port name COM1 below.
        ComPort = Konfigurace.getKonf("ComPort", "1")
        ComProtocol = Konfigurace.getKonf("Proto", "0")
        konstanty.CASTimer = Konfigurace.getKonf("CasTime", "250")
        ' RucniVstup becomes True only when the stored value is exactly "1".
        konstanty.RucniVstup = Konfigurace.getKonf("rVstup", "0") = "1"
        ' SP is replaced on every call; the port is constructed here but not opened.
        SP = New System.IO.Ports.SerialPort("COM" & ComPort)
    End Sub

    Private Sub AktivaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktivaceToolStripMenuItem.Click
        Dim lic As New Licence
        lic.ShowDialog()
    End Sub

    Private Sub OAplikaciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OAplikaciToolStripMenuItem.Click
        Dim od As New About
        od.ShowDialog()
    End Sub

    Private Sub VáhyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VáhyToolStripMenuItem.Click
        Dim frm As SetUp
        frm = New SetUp
        frm.ShowDialog()
        Dim i As Integer
        If Panel1.Controls.Count > 0 Then
            ' Removing from the last index down keeps the remaining indexes valid while the
            ' collection shrinks.
            For i = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls.RemoveAt(i)
            Next
        End If


        ' The port is closed on a worker thread; the panel is rebuilt in bw1_RunWorkerCompleted
        ' once Close returns.
        bw1.RunWorkerAsync()


    End Sub

    Private Sub bw1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw1.DoWork
        Try
            ' Any exception from Close is swallowed, so the completion handler still rebuilds the
            ' panel.
            SP.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bw1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw1.RunWorkerCompleted
        ' Re-reading here picks up values the dialog may have changed, so the new TimedW gets a
        ' SerialPort for the current ComPort.
        LoadConst()
        Dim tw As TimedW
        tw = New TimedW(SP)
        tw.Top = 0
        tw.Left = 0
        tw.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        tw.Dock = DockStyle.Fill
        Panel1.Controls.Add(tw)
        Panel1.Refresh()
    End Sub

    Private Sub KonecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonecToolStripMenuItem.Click
        If MsgBox("Opravdu ukončit aplikaci ?", vbQuestion + vbYesNo, "Kone") = MsgBoxResult.Yes Then
            ' The port is closed on bw2 before the application is told to exit.
            bw2.RunWorkerAsync()
        End If
    End Sub

    Private Sub bw2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw2.DoWork
        Try
            SP.Close()
        Catch ex As Exception

        End Try
        Application.ExitThread()
        Application.Exit()
    End Sub

    Private Sub TáryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TáryToolStripMenuItem.Click
        ' Same sequence as the scales menu: modal dialog, clear Panel1, then bw1 closes the port
        ' and the panel is rebuilt.
        Dim frm As tary
        frm = New tary
        frm.ShowDialog()
        Dim i As Integer
        If Panel1.Controls.Count > 0 Then
            For i = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls.RemoveAt(i)
            Next

        End If
        bw1.RunWorkerAsync()
    End Sub

    Private Sub AdresyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdresyToolStripMenuItem.Click
        Dim frm As adresy
        frm = New adresy
        frm.ShowDialog()
        Dim i As Integer
        If Panel1.Controls.Count > 0 Then
            For i = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls.RemoveAt(i)
            Next

        End If
        bw1.RunWorkerAsync()
    End Sub

    Private Sub KategorieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KategorieToolStripMenuItem.Click
        Dim frm As kategorie
        frm = New kategorie
        frm.ShowDialog()
        Dim i As Integer
        If Panel1.Controls.Count > 0 Then
            For i = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls.RemoveAt(i)
            Next

        End If
        bw1.RunWorkerAsync()
    End Sub

    Private Sub MateriálToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MateriálToolStripMenuItem.Click
        Dim frm As material
        frm = New material
        frm.ShowDialog()
        Dim i As Integer
        If Panel1.Controls.Count > 0 Then
            For i = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls.RemoveAt(i)
            Next

        End If
        bw1.RunWorkerAsync()
    End Sub
End Class
