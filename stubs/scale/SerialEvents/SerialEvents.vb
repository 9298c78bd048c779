' Part of the scale stand-in: stands in for the thread that raises SerialPort.DataReceived on
' Windows, which Mono does not raise on Linux. Copied into the program's folder, so that the program's
' assemblies are found there, and run in place of the program: mono SerialEvents.exe RegWeighing.exe
' It runs the program in a new application domain, so that the program stays the entry assembly
' (Application.StartupPath, ProductVersion), with a background thread there that raises the event.
Public Module SerialEvents
    Sub Main(ByVal args As String())
        Dim domain As AppDomain = AppDomain.CreateDomain("RegWeighing")
        domain.DoCallBack(AddressOf StartRaising)
        domain.ExecuteAssembly(IO.Path.GetFullPath(args(0)))
    End Sub

    Sub StartRaising()
        Dim events As New Threading.Thread(Sub() Raise(Function() True))
        events.IsBackground = True
        events.Start()
    End Sub

    ''' <summary>While raising() holds, raises DataReceived through Mono's own OnDataReceived
    ''' whenever the main form's port is open and holds bytes, one at a time.</summary>
    Public Sub Raise(ByVal raising As Func(Of Boolean))
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim onDataReceived As Reflection.MethodInfo = GetType(IO.Ports.SerialPort).GetMethod("OnDataReceived", flags, Nothing, {GetType(IO.Ports.SerialDataReceivedEventArgs)}, Nothing)
        Dim received As Object = Activator.CreateInstance(GetType(IO.Ports.SerialDataReceivedEventArgs), flags, Nothing, {IO.Ports.SerialData.Chars}, Nothing)
        Do While raising()
            Try
                ' Read on every pass: the main form makes a new port each time its panel is rebuilt.
                Dim main As Windows.Forms.Form = Windows.Forms.Application.OpenForms("Form1")
                Dim port As IO.Ports.SerialPort = If(main Is Nothing, Nothing, main.GetType().GetField("SP", flags).GetValue(main))
                If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then onDataReceived.Invoke(port, {received}) Else Threading.Thread.Sleep(5)
            Catch ex As Exception
            End Try
        Loop
    End Sub
End Module
