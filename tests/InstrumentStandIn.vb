''' <summary>
''' A fresh instrument stand-in on a pseudo-terminal linked as COM3 in the working folder, as
''' stubs/start puts it; Received holds the lines it got.
''' </summary>
Friend Class InstrumentStandIn
    Implements IDisposable

    Private ReadOnly socat As Process
    Private ReadOnly lines As New List(Of String)

    Friend Sub New(ParamArray args() As String)
        ' The path to Instrument.exe comes from the assembly's metadata attribute keyed
        ' "Instrument"; Single throws if there is none or more than one.
        Dim exe As String = GetType(InstrumentStandIn).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyMetadataAttribute), False).
            Cast(Of Reflection.AssemblyMetadataAttribute)().Single(Function(a) a.Key = "Instrument").Value
        ' The optional model, firmware and refused commands are passed on to the instrument
        ' program as its arguments.
        Dim info As New ProcessStartInfo("socat", "PTY,link=COM3,rawer ""EXEC:mono " & exe & If(args.Length > 0, " " & String.Join(" ", args), "") & """") With {
            .UseShellExecute = False, .RedirectStandardError = True}
        socat = Process.Start(info)
        ' The instrument writes every line it receives to stderr. This handler runs off the UI
        ' thread, hence the lock.
        AddHandler socat.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock lines : lines.Add(e.Data) : End SyncLock
        socat.BeginErrorReadLine()
        ' Waits, with no time limit, until socat has made the COM3 link in the working folder.
        While Not IO.File.Exists("COM3")
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Friend ReadOnly Property Received As String()
        Get
            ' The pause gives lines still in transit time to arrive before the copy is taken.
            Threading.Thread.Sleep(300)
            SyncLock lines
                Return lines.ToArray()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The test waits for socat to exit, so it is gone before the next test makes its own COM3.
        socat.Kill()
        socat.WaitForExit()
    End Sub

End Class
