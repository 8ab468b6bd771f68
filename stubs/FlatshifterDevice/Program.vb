' Plain stand-in for a Flatshifter unit, for a machine with no unit plugged in. It speaks the
' unit's protocol on standard input and output; plug-device.sh puts it behind a serial port.
' Arguments: firmware number (default 15), fault bits (default 0: bit 0 sensor fault, bit 1
' corrupt data, bit 2 a noisy line that garbles byte 1 of every other reply to a settings read).
' Settings are kept in memory only, and the unit is factory blank until a commit.
Module Program

    Private ReadOnly WriteCommands As Integer() = {9, 11, 13, 15, 17, 19, 21, 23, 33, 35, 37, 39, 51, 55, 81, 83, 97, 99}
    Private ReadOnly gStored As New Dictionary(Of Integer, Byte())
    Private gFirmwareNo As Integer = 15
    Private gFaultBits As Byte = 0
    Private gCommitted As Boolean = False
    Private gNoisyReplies As Integer = 0

    Sub Main(args As String())
        If args.Length > 0 Then gFirmwareNo = Integer.Parse(args(0))
        If args.Length > 1 Then gFaultBits = Byte.Parse(args(1))

        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim request(5) As Byte
        Answer(request)    'the first answer must not wait for the JIT
        Do
            Dim received As Integer = 0
            Do While received < 6
                Dim n As Integer = input.Read(request, received, 6 - received)
                If n <= 0 Then Return
                received += n
            Loop
            Dim reply As Byte() = Answer(request)
            output.Write(reply, 0, 6)
            output.Flush()
        Loop
    End Sub

    ''' <summary>
    ''' The reply to one 6-byte request: command + 128, four data bytes, and the low 8 bits of the
    ''' sum of bytes 0-4. The request's own checksum is not checked.
    ''' </summary>
    Function Answer(request As Byte()) As Byte()
        Dim command As Integer = request(0)
        Dim reply(5) As Byte
        Dim live As Double = Sweep()
        reply(0) = CByte((command + 128) And 255)
        Select Case command
            Case 2
                reply(3) = CByte(gFirmwareNo >> 8)
                reply(4) = CByte(gFirmwareNo And 255)
            Case 4
                Dim pressure As Integer = CInt(-100 + 200 * live)
                reply(1) = CByte(pressure + 128)
                reply(2) = CByte(100 * live)
                If pressure > 50 Then reply(3) = &H41    'plus side ON, output 1 ON
                If pressure < -50 Then reply(3) = &HA    'minus side ON, output 2 ON
            Case 6
                PutValue(reply, 8100000 + CInt(400000 * live), 3)
            Case 48
                PutValue(reply, 500 + CInt(4000 * live), 2)
            Case 52
                PutValue(reply, 1000 + CInt(3000 * live), 2)
            Case 66
                reply(1) = If(gCommitted, CByte(1), CByte(0))
                reply(2) = gFaultBits And CByte(3)
            Case 113
                gCommitted = True
            Case Else
                If Array.IndexOf(WriteCommands, command) >= 0 Then
                    gStored(command) = New Byte() {request(1), request(2), request(3), request(4)}
                ElseIf gStored.ContainsKey(command + 1) Then
                    Array.Copy(gStored(command + 1), 0, reply, 1, 4)
                End If
        End Select
        Dim sum As Integer = 0
        For i As Integer = 0 To 4
            sum += reply(i)
        Next
        reply(5) = CByte(sum And 255)
        If (gFaultBits And 4) <> 0 AndAlso gStored.ContainsKey(command + 1) Then
            gNoisyReplies += 1
            If gNoisyReplies Mod 2 = 1 Then reply(1) = Not reply(1)
        End If
        Return reply
    End Function

    ''' <summary>
    ''' Live readings follow one slow triangle sweep from 0 to 1 and back, every 4 seconds.
    ''' </summary>
    Function Sweep() As Double
        Dim phase As Double = ((Environment.TickCount And Integer.MaxValue) Mod 4000) / 2000.0
        Return If(phase <= 1, phase, 2 - phase)
    End Function

    ''' <summary>
    ''' Puts value big-endian in the width bytes that start at byte 1.
    ''' </summary>
    Sub PutValue(reply As Byte(), value As Integer, width As Integer)
        For i As Integer = width To 1 Step -1
            reply(i) = CByte(value And 255)
            value >>= 8
        Next
    End Sub

End Module
