' Stand-in for the P-E loop tracer, run by socat on the far end of the serial line: it reads the
' commands from standard input and writes its answers to standard output.
'   0xFE: the voltage word, then the temperature word.
'   0xFF: 120 frames, each the X word then the Y word, tracing a hysteresis loop.
' Every word is 16 bits, low byte first. Settings, in this order, with their defaults:
'   voltage word 150, temperature word 675, loop amplitude 10, coercive field 4, saturation 3,
'   branch width 2.
' Like turning the tracer's knobs, the file instrument-settings.txt in the folder it runs in, where
' there is one, gives new settings, read again at each 0xFE.
' X = amplitude * sin(2 pi k / 100); Y = saturation * tanh((X - coercive) / width) while X rises and
' saturation * tanh((X + coercive) / width) while it falls. Words are 2048 + 163.84 X and
' 2048 + 409.6 Y. Frame k = 1 is the first sample after the rising branch crosses X = 0.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Module Instrument

    Private ReadOnly settings As Double() = {150, 675, 10, 4, 3, 2}

    Private Sub ReadSettings(words As String())
        For i As Integer = 0 To Math.Min(words.Length, settings.Length) - 1
            settings(i) = Double.Parse(words(i), Globalization.CultureInfo.InvariantCulture)
        Next
    End Sub

    Sub Main(args As String())
        ReadSettings(args)
        Dim input As Stream = Console.OpenStandardInput()
        Dim output As Stream = Console.OpenStandardOutput()
        Dim command As Integer = input.ReadByte()
        While command >= 0
            Dim words As New List(Of Double)
            If command = &HFE Then
                If File.Exists("instrument-settings.txt") Then
                    ReadSettings(File.ReadAllText("instrument-settings.txt").Split({" "c, vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
                End If
                words.Add(settings(0))
                words.Add(settings(1))
            ElseIf command = &HFF Then
                Dim amplitude As Double = settings(2), coercive As Double = settings(3)
                Dim saturation As Double = settings(4), width As Double = settings(5)
                For k As Integer = 1 To 120
                    Dim phase As Double = 2 * Math.PI * k / 100
                    Dim x As Double = amplitude * Math.Sin(phase)
                    Dim y As Double = saturation * Math.Tanh((x + If(Math.Cos(phase) > 0, -coercive, coercive)) / width)
                    words.Add(2048 + 163.84 * x)
                    words.Add(2048 + 409.6 * y)
                Next
            End If
            Dim bytes As Byte() = words.SelectMany(Function(w) BitConverter.GetBytes(CUShort(Math.Max(0, Math.Min(65535, Math.Round(w)))))).ToArray()
            output.Write(bytes, 0, bytes.Length)
            output.Flush()
            command = input.ReadByte()
        End While
    End Sub
End Module
