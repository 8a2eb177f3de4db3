' Stand-in for the instrument, which can't be had here: answers the RS-232C commands the program
' sends, on its stdin/stdout (put on a pseudo-terminal linked as COM3 by socat). Lines end with
' CR LF both ways; every line received is also written to stderr.
' Usage: mono Instrument.exe [model (3154)] [firmware (1.10)] [commands it refuses, e.g. *CLS]
Module Instrument

    Private model As String = "3154"
    Private firmware As String = "1.10"
    Private refused As String() = {}
    ' Event status register; a command it does not know sets the command-error bit.
    Private esr As Integer
    Private header As Boolean
    ' The measurement settings (those the panels store), and the system and IO settings.
    Private meas As New Dictionary(Of String, String)
    Private others As New Dictionary(Of String, String)
    Private panels As New Dictionary(Of Integer, Dictionary(Of String, String))

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then model = args(0)
        If args.Length > 1 Then firmware = args(1)
        If args.Length > 2 Then refused = args.Skip(2).ToArray()
        For Each item As String In {":VOLT=500", ":MOHM:RANG=AUTO", ":SPE=FAST", ":TIM=OFF", ":DEL=OFF", ":COMP:BEEP=OFF",
                                    "25=OFF", "50=OFF", "100=OFF", "250=OFF", "500=OFF", "1000=OFF"}
            Dim pair() As String = item.Split("="c)
            meas(pair(0)) = pair(1)
        Next
        others(":KEY:BEEP") = "ON"
        others(":PROB") = "OFF"
        others(":IO:SIGN") = "OFF"
        If Double.Parse(firmware, Globalization.CultureInfo.InvariantCulture) >= 1.1 Then
            others(":VOLT:SIGN") = "OFF"
            others(":AOUT:RANG") = "AUTO"
        End If

        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            line = line.TrimEnd(ControlChars.Cr)
            Console.Error.WriteLine(line)
            Dim reply As String = Answer(line)
            If reply IsNot Nothing Then
                Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(reply & vbCrLf)
                output.Write(bytes, 0, bytes.Length)
                output.Flush()
            End If
            line = Console.ReadLine()
        End While
    End Sub

    ''' <summary>
    ''' Carries out one command or query and returns the reply, or Nothing where there is none.
    ''' </summary>
    Private Function Answer(ByVal line As String) As String
        Dim space As Integer = line.IndexOf(" "c)
        Dim head As String = If(space < 0, line, line.Substring(0, space)).ToUpperInvariant()
        Dim arg As String = If(space < 0, "", line.Substring(space + 1).Trim())
        Dim panel As Integer
        Dim isPanel As Boolean = Integer.TryParse(arg, panel) AndAlso panel >= 1 AndAlso panel <= 10

        Select Case If(refused.Contains(head), "", head)
            Case "*IDN?"
                Return "BRILAVEL," & model & ",100000001,V" & firmware
            Case "*CLS"
                esr = 0
                Return Nothing
            Case "*ESR?"
                Dim value As Integer = esr
                esr = 0
                Return value.ToString()
            Case ":HEAD", ":HEADER"
                Dim state As String = arg.ToUpperInvariant()
                If state = "ON" Or state = "OFF" Then
                    header = (state = "ON")
                    Return Nothing
                End If
            Case ":COMP"
                Dim parts() As String = arg.Split({","c}, 2)
                If parts.Length = 2 AndAlso meas.ContainsKey(parts(0)) Then
                    meas(parts(0)) = parts(1)
                    Return Nothing
                End If
            Case ":COMP?"
                If meas.ContainsKey(arg) Then Return meas(arg)
            Case ":SAVE"
                If isPanel Then
                    panels(panel) = New Dictionary(Of String, String)(meas)
                    Return Nothing
                End If
            Case ":SAVE?"
                If isPanel Then Return If(panels.ContainsKey(panel), "1", "0")
            Case ":LOAD"
                If isPanel AndAlso panels.ContainsKey(panel) Then
                    meas = New Dictionary(Of String, String)(panels(panel))
                    Return Nothing
                End If
            Case Else
                Dim name As String = head.TrimEnd("?"c)
                Dim store As Dictionary(Of String, String) = If(meas.ContainsKey(name), meas, others)
                If store.ContainsKey(name) And name.StartsWith(":") Then
                    If head.EndsWith("?") Then Return If(header, name & " ", "") & store(name)
                    If arg <> "" Then
                        store(name) = arg
                        Return Nothing
                    End If
                End If
        End Select
        esr = esr Or 32
        Return Nothing
    End Function

End Module
