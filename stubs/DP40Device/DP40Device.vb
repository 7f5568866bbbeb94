''' <summary>
''' Stand-in for the DP40 counter display module, not a model of its firmware. socat joins its
''' standard input and output to the pseudo-terminal that the program opens as COM3. It answers
''' the register commands that mainForm and aboutForm send, from registers held in a byte array,
''' with the program's own clsFunc for hex and checksums.
''' </summary>
Module DP40Device
    Dim Registers(&H3FF) As Byte
    ''' <summary>Input pulses counted so far: each read of the counter at 0120 counts one.</summary>
    Dim Pulses As Integer = 0

    Sub Main(ByVal args() As String)
        Store(&H0, "02030000")                      'firmware 2.03.00
        Store(&H4, "0F")                            'LED intensity
        Store(&H8, clsFunc.StrToHex("0001", 4))     'serial number
        Store(&H20, clsFunc.bytToHex(If(args.Length > 0, CByte(args(0)), 1)))  'station
        Store(&H2A, "01")                           'count direction up
        Store(&H320, clsFunc.SngToHex(1))           'multiply; point at 031C and preset at 0324 are 0
        Console.Error.WriteLine("DP40Device: station " & Registers(&H20) & " ready")

        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim strCmd As String = ""
        Dim c As Integer = input.ReadByte()
        Do Until c = -1
            If c = 13 Then
                Dim strReply As String = Answer(strCmd)
                If strReply <> "" Then
                    Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(strReply & vbCr)
                    output.Write(bytes, 0, bytes.Length)
                    output.Flush()
                End If
                strCmd = ""
            Else
                strCmd &= ChrW(c)
            End If
            c = input.ReadByte()
        Loop
    End Sub

    ''' <summary>
    ''' Answers "#", station, command: "!", station, command name, "&gt;" and the result. Another
    ''' station, or a command it cannot read, gets "" and so no answer.
    ''' </summary>
    Function Answer(ByVal strCmd As String) As String
        Try
            If Not strCmd.StartsWith("#" & clsFunc.bytToHex(Registers(&H20))) Then Return ""
            Dim strHead As String = "!" & strCmd.Substring(1, 6) & ">"
            Dim strArgs As String = strCmd.Substring(7)
            Select Case strCmd.Substring(3, 4)
                Case "RREG"
                    Dim address As Integer = clsFunc.HexSubInt(strArgs, 0, 2) And &H7FFF
                    If address = &H120 Then CountPulse()
                    Dim strData As String = Load(address, clsFunc.HexSubInt(strArgs, 2, 2))
                    Return strHead & strData & clsFunc.CheckSum(strData)
                Case "WREG"
                    If Not clsFunc.TestCheckSum(strArgs) Then Return strHead & "CHECKSUM ERROR"
                    Store(clsFunc.HexSubInt(strArgs, 0, 2) And &H7FFF, strArgs.Substring(8, clsFunc.HexSubInt(strArgs, 2, 2) * 2))
                    Return strHead & "OK"
                Case "SVCR"
                    Return strHead & "OK"
            End Select
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Counts one pulse and sets the counter to (preset + pulses) × multiply counting up, or
    ''' (preset − pulses) × multiply counting down.
    ''' </summary>
    Sub CountPulse()
        Pulses += 1
        Dim multiply As Single = clsFunc.HexToSng(Load(&H320, 4))
        Dim preset As Single = clsFunc.HexToSng(Load(&H324, 4))
        Dim direction As Integer = If(Registers(&H2A) = 0, -1, 1)
        Store(&H120, clsFunc.SngToHex((preset + direction * Pulses) * multiply))
    End Sub

    Function Load(ByVal address As Integer, ByVal length As Integer) As String
        Dim strHex As String = ""
        For i As Integer = 0 To length - 1
            strHex &= clsFunc.bytToHex(Registers(address + i))
        Next
        Return strHex
    End Function

    Sub Store(ByVal address As Integer, ByVal strHex As String)
        For i As Integer = 0 To strHex.Length \ 2 - 1
            Registers(address + i) = Convert.ToByte(strHex.Substring(i * 2, 2), 16)
        Next
    End Sub
End Module
