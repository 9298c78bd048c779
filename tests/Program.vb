''' <summary>What the tests share: the program started as its user starts it, its database, its dialogs.</summary>
Friend Module Program
    ''' <summary>Empties the tables and stores the settings; manual entry unless a test asks for the scale.</summary>
    Sub ResetDatabase(Optional ByVal manualEntry As Boolean = True)
        For Each table As String In {"vazeni", "tary", "adresy", "kategorie", "material", "konfigurace"}
            Sql("DELETE FROM " & table)
        Next
        Konfigurace.setKonf("rVstup", If(manualEntry, "1", "0"))
    End Sub

    ''' <summary>Runs SQL on the program's database, with args as @p0, @p1 ...</summary>
    Function Sql(ByVal text As String, ByVal ParamArray args() As Object) As Object
        Dim conn As New SqlCeConnection(database.ConnString)
        conn.Open()
        Try
            Dim command As New SqlCeCommand(text, conn)
            For i As Integer = 0 To args.Length - 1
                command.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Return command.ExecuteScalar()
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
        Return main.Panel1.Controls.OfType(Of TimedW)().SingleOrDefault()
    End Function

    Sub Pump(ByVal ms As Integer, Optional ByVal done As Func(Of Boolean) = Nothing)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Runs act; each modal dialog of the type named that it shows is handed to handle.</summary>
    Sub OnDialog(ByVal act As Action, ByVal typeName As String, ByVal handle As Action(Of Form))
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If dialog.GetType().Name = typeName AndAlso dialog.Visible AndAlso dialog.Modal Then handle(dialog)
                Next
            End Sub
        watcher.Start()
        Try
            act()
            Pump(200)
        Finally
            watcher.Stop()
        End Try
    End Sub

    ''' <summary>Runs act, answers the message boxes it shows and returns their texts, one line each.</summary>
    Function MessagesOf(ByVal act As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As String
        Dim texts As String = ""
        OnDialog(act, "MessageBoxForm",
                 Sub(box)
                     texts &= Field(box, "msgbox_text") & vbLf
                     box.DialogResult = answer
                 End Sub)
        Return texts
    End Function

    ''' <summary>Runs act with the program's database missing and returns the messages it shows.</summary>
    Function MessagesWithoutDatabase(ByVal act As Action) As String
        Dim setting As String = Environment.GetEnvironmentVariable("REGWEIGHING_DB")
        Environment.SetEnvironmentVariable("REGWEIGHING_DB", setting & ";Database=chybi")
        Try
            Return MessagesOf(act)
        Finally
            Environment.SetEnvironmentVariable("REGWEIGHING_DB", setting)
        End Try
    End Function

    ''' <summary>A field or control of the program's object (or of Mono's) that a test can't name.</summary>
    Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim member As Reflection.FieldInfo = target.GetType().GetField(name, flags)
        If member IsNot Nothing Then Return member.GetValue(target)
        Return target.GetType().GetProperty(name, flags).GetValue(target)
    End Function
End Module
