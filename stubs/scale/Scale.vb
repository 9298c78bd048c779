' Stand-in for the weighbridge's scale, a device that is not rebuilt. socat joins its standard input
' and output to a serial pseudo-terminal (stubs/scale/port.sh). It answers each protocol's poll as
' TimedW sends it with a frame carrying the weight and status given on its command line:
'   scale.exe <protocol 0-5, as in SetUp> <weight, e.g. 1250.5> [status ST or US]
' 0 CAS: ENQ -> ACK, then the first DC1 after it -> SOH STX status weight "kg" BCC ETX EOT
' 1 Continous: sends "status,GS,weight kg" CR LF five times a second, unpolled
' 2 ASC: "R" CR LF -> "status,weight kg" CR LF
' 3 DINI ONDE: "R" CR LF -> "status,GS,weight,kg" CR LF
' 4 Precia Molen: SOH ENQ "01L" CR LF -> "01L" status, padding to 8 characters, weight "kg" CR LF
' 5 SMART: "P" CR -> weight with "?" before it when unstable, " kg" CR
Module Scale
    Private Output As IO.Stream

    Sub Main(ByVal args As String())
        Dim protocol As Integer = CInt(args(0))
        Dim weight As String = args(1)
        Dim status As String = If(args.Length > 2, args(2), "ST")
        Output = Console.OpenStandardOutput()
        Dim input As IO.Stream = Console.OpenStandardInput()
        If protocol = 1 Then
            Do
                Send(status & ",GS," & weight.PadLeft(8) & "kg" & vbCrLf)
                Threading.Thread.Sleep(200)
            Loop
        End If
        Dim line As String = ""
        Dim acked As Boolean = False
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            If protocol = 0 Then
                If b = 5 Then
                    Send(Chr(6))
                    acked = True
                ElseIf b = 17 And acked Then
                    Dim data As String = status.Substring(0, 1) & weight.PadLeft(7) & "kg"
                    Dim bcc As Integer = 0
                    For Each c As Char In data
                        bcc = bcc Xor Asc(c)
                    Next
                    ' The check byte is kept printable so that it can't be read as EOT.
                    Send(Chr(1) & Chr(2) & data & Chr(bcc Or &H40) & Chr(3) & Chr(4))
                    acked = False
                End If
            ElseIf b = 13 Then
                Dim poll As String = line.Trim(Chr(1), Chr(5), vbLf)
                If protocol = 2 And poll = "R" Then Send(status & "," & weight.PadLeft(8) & " kg" & vbCrLf)
                If protocol = 3 And poll = "R" Then Send(status & ",GS," & weight.PadLeft(8) & ",kg" & vbCrLf)
                If protocol = 4 And poll = "01L" Then Send(("01L" & status).PadRight(8) & weight.PadLeft(8, "0"c) & "kg" & vbCrLf)
                If protocol = 5 And poll = "P" Then Send(" " & If(status = "US", "?", " ") & weight.PadLeft(8) & " kg" & vbCr)
                line = ""
            Else
                line &= Chr(b)
            End If
        Loop
    End Sub

    Private Sub Send(ByVal frame As String)
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(frame)
        Try
            Output.Write(bytes, 0, bytes.Length)
            Output.Flush()
        Catch ex As IO.IOException
            ' The port was closed: the scale is switched off.
            Environment.Exit(0)
        End Try
    End Sub
End Module
