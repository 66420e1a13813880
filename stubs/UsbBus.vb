' Stand-in part: the simulated USB bus that the WMI and scanner stand-ins share. The folder named by
' the environment variable OPN_USB is the bus; each file in it is one plugged-in device, holding one
' Name=Value a line.
Friend Module UsbBus

    Function DeviceFiles() As String()
        Dim folder As String = Environment.GetEnvironmentVariable("OPN_USB")
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return New String() {}
        Dim files As String() = Directory.GetFiles(folder)
        Array.Sort(files, StringComparer.Ordinal)
        Return files
    End Function

    ' The device's lines as name and value pairs, in file order; Nothing once it is unplugged.
    Function ReadDevice(ByVal path As String) As List(Of String())
        Try
            Return File.ReadAllLines(path, Text.Encoding.UTF8).Where(Function(l) l.Contains("=")).
                Select(Function(l) New String() {l.Substring(0, l.IndexOf("=")).Trim(), l.Substring(l.IndexOf("=") + 1)}).ToList()
        Catch ex As IOException
            Return Nothing
        End Try
    End Function

    Sub WriteDevice(ByVal path As String, ByVal lines As List(Of String()))
        File.WriteAllLines(path, lines.Select(Function(p) p(0) & "=" & p(1)), New Text.UTF8Encoding(False))
    End Sub

    ' The name and value pair of a property, any case; Nothing where the device has none.
    Function Line(ByVal lines As List(Of String()), ByVal name As String) As String()
        Return lines.FirstOrDefault(Function(p) String.Equals(p(0), name, StringComparison.OrdinalIgnoreCase))
    End Function

    Function Value(ByVal lines As List(Of String()), ByVal name As String) As String
        Return Line(lines, name)?(1)
    End Function

End Module
