''' <summary>What the tests share: the program started as its user starts it, its database, its dialogs.</summary>
Friend Module Program
    ''' <summary>Empties the tables and stores the settings; manual entry unless a test asks for the scale.</summary>
    Sub ResetDatabase(Optional ByVal manualEntry As Boolean = True)
        For Each table As String In {"vazeni", "tary", "adresy", "kategorie", "material", "konfigurace"}
            Sql("DELETE FROM " & table)
        Next
        Konfigurace.setKonf("rVstup", If(manualEntry, "1", "0"))
    End Sub

    Function Sql(ByVal text As String) As Object
        Dim conn As New SqlCeConnection(database.ConnString)
        conn.Open()
        Try
            Return New SqlCeCommand(text, conn).ExecuteScalar()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>Starts the program's main form through My.Forms, behind its trial check.</summary>
    Function StartMainForm() As Form1
        Dim main As Form1 = Global.RegWeighing.My.MyProject.Forms.Form1
        main.Show()
        Pump(300)
        Return main
    End Function

    ''' <summary>The weighing panel of a started main form.</summary>
    Function Panel(ByVal main As Form1) As TimedW
        Return main.Panel1.Controls.OfType(Of TimedW)().Single()
    End Function

    Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Runs act, answers the message boxes it shows and returns their texts, one line each.</summary>
    Function MessagesOf(ByVal act As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As String
        Dim texts As String = ""
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                        texts &= box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box) & vbLf
                        box.DialogResult = answer
                    End If
                Next
            End Sub
        watcher.Start()
        Try
            act()
            Pump(200)
        Finally
            watcher.Stop()
        End Try
        Return texts
    End Function

    ''' <summary>Calls a form's event handler, as a click on that control does.</summary>
    Sub Click(ByVal target As Object, ByVal handler As String)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub
End Module
