' Stand-in for Windows' WMI service (winmgmts), compiled into the program only where the OS is not
' Windows_NT: Mono has no COM, so Interaction.GetObject("winmgmts:...") fails there. Form_Main's
' unqualified GetObject call binds to this module. Mono opens SerialPort "COMn" as the file COMn in
' the working folder, so the serial ports present are the entries named COM and digits there.
Public Module WmiStandIn

    Public Function GetObject(ByVal PathName As String) As Object
        Return New WmiService()
    End Function

    Public Class WmiService

        ''' <summary>
        ''' Answers every query with the serial ports present, named as Windows names them.
        ''' </summary>
        Public Function ExecQuery(ByVal query As String) As Object
            Dim ports As New List(Of WmiEntity)
            For Each path As String In IO.Directory.GetFileSystemEntries(".", "COM*")
                Dim name As String = IO.Path.GetFileName(path)
                If name.Length > 3 AndAlso name.Substring(3).All(AddressOf Char.IsDigit) Then
                    ports.Add(New WmiEntity With {.Name = "Communications Port (" & name & ")"})
                End If
            Next
            Return ports.OrderBy(Function(p) p.Name.Length).ThenBy(Function(p) p.Name).ToList()
        End Function

    End Class

    Public Class WmiEntity
        Public Property Name As String
    End Class

End Module
