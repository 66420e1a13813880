' Stand-in for Opticon.csp2, the scanner maker's .NET wrapper of its Windows DLL, which cannot be had
' here. It talks to a simulated OPN-2001: the device file on the USB bus ($OPN_USB) whose Caption ends
' in "(COM<port>)". Its memory is that file: DeviceId, Firmware, Protocol, Battery, Clock, Param<N> and
' one "Barcode=<data>|<yyyy-MM-dd HH:mm:ss>" line per stored scan. Every change is written back.
' Results follow the callers: 0 or more is success, a negative value is an error code.
Imports System.Globalization
Imports System.Text

Namespace Opticon
    Public Class csp2

        Private Const COMMUNICATIONS_ERROR As Integer = -1
        Private Const BAD_PARAM As Integer = -2
        Private Const STAMP As String = "yyyy-MM-dd HH:mm:ss"

        Public Class BarCodeDataPacket
            Public strBarData As String = ""
            Public dtTimestamp As Date
        End Class

        ' The open device file, Nothing while the port is closed.
        Private Shared port As String

        Public Shared Function Init(ByVal nComPort As Integer) As Integer
            port = UsbBus.DeviceFiles().FirstOrDefault(Function(f) If(UsbBus.Value(If(UsbBus.ReadDevice(f), New List(Of String())), "Caption"), "").
                Trim().EndsWith("(COM" & nComPort & ")"))
            Return If(port Is Nothing, COMMUNICATIONS_ERROR, 0)
        End Function

        Public Shared Function Restore() As Integer
            port = Nothing
            Return 0
        End Function

        Public Shared Function WakeUp() As Integer
            Return If(Memory() Is Nothing, COMMUNICATIONS_ERROR, 0)
        End Function

        Public Shared Function Interrogate() As Integer
            Return WakeUp()
        End Function

        Public Shared Function SetTime(ByVal time As Date) As Integer
            Return Store("Clock", time.ToString(STAMP, CultureInfo.InvariantCulture))
        End Function

        Public Shared Function ReadData() As Integer
            Dim lines As List(Of String()) = Memory()
            Return If(lines Is Nothing, COMMUNICATIONS_ERROR, Scans(lines).Count)
        End Function

        Public Shared Function GetPacket(ByVal packet As BarCodeDataPacket, ByVal nIndex As Integer) As Integer
            Dim lines As List(Of String()) = Memory()
            If lines Is Nothing Then Return COMMUNICATIONS_ERROR
            Dim scanned As List(Of String) = Scans(lines)
            If nIndex < 0 OrElse nIndex >= scanned.Count Then Return BAD_PARAM
            Dim cut As Integer = scanned(nIndex).LastIndexOf("|")
            packet.strBarData = scanned(nIndex).Substring(0, cut)
            packet.dtTimestamp = Date.ParseExact(scanned(nIndex).Substring(cut + 1), STAMP, CultureInfo.InvariantCulture)
            Return packet.strBarData.Length
        End Function

        Public Shared Function ClearData() As Integer
            Dim lines As List(Of String()) = Memory()
            If lines Is Nothing Then Return COMMUNICATIONS_ERROR
            lines.RemoveAll(Function(p) p(0) = "Barcode")
            UsbBus.WriteDevice(port, lines)
            Return 0
        End Function

        Public Shared Function GetParam(ByVal nParam As Integer, ByVal szString() As Byte, ByVal nMaxLength As Integer) As Integer
            Dim lines As List(Of String()) = Memory()
            If lines Is Nothing Then Return COMMUNICATIONS_ERROR
            Dim held As String = UsbBus.Value(lines, "Param" & nParam)
            szString(0) = If(held Is Nothing, DefaultOf(nParam), CByte(held))
            Return 0
        End Function

        Public Shared Function SetParam(ByVal nParam As Integer, ByVal szString() As Byte, ByVal nMaxLength As Integer) As Integer
            If nParam < 0 OrElse nParam > 255 OrElse nMaxLength < 1 Then Return BAD_PARAM
            Return Store("Param" & nParam, szString(0).ToString())
        End Function

        ' Writes each parameter the scanner holds back to its default.
        Public Shared Function SetDefaults() As Integer
            Dim lines As List(Of String()) = Memory()
            If lines Is Nothing Then Return COMMUNICATIONS_ERROR
            For Each p As String() In lines.Where(Function(l) l(0).StartsWith("Param"))
                p(1) = DefaultOf(CInt(p(0).Substring(5))).ToString()
            Next
            UsbBus.WriteDevice(port, lines)
            Return 0
        End Function

        Public Shared Function GetDeviceId(ByRef szDeviceId As String) As Integer
            Return Read("DeviceId", szDeviceId)
        End Function

        Public Shared Function GetDllVersion(ByVal szDllVersion As StringBuilder, ByVal nMaxLength As Integer) As Integer
            szDllVersion.Append("1, 0, 0, 0")
            Return szDllVersion.Length
        End Function

        Public Shared Function GetSwVersion(ByVal szSwVersion As StringBuilder, ByVal nMaxLength As Integer) As Integer
            Dim firmware As String = Nothing
            If Read("Firmware", firmware) < 0 Then Return COMMUNICATIONS_ERROR
            szSwVersion.Append(firmware)
            Return firmware.Length
        End Function

        Public Shared Function GetProtocol() As Integer
            Dim protocol As String = Nothing
            If Read("Protocol", protocol) < 0 OrElse protocol = "" Then Return COMMUNICATIONS_ERROR
            Return AscW(protocol)
        End Function

        Public Shared Function GetSystemStatus() As Integer
            Dim battery As String = Nothing
            If Read("Battery", battery) < 0 Then Return COMMUNICATIONS_ERROR
            Return CInt(Val(battery))
        End Function

        ' The stand-in's own defaults: inside the range that each setting's list offers.
        Private Shared Function DefaultOf(ByVal nParam As Integer) As Byte
            Select Case nParam
                Case 17 : Return 30   ' scanner on-time, 3000 mS
                Case 30 : Return 1    ' good-decode LED, 250 mS
                Case 34 : Return 50   ' maximum barcode length
                Case 48 : Return 2    ' add-on redundancy
                Case Else : Return 0
            End Select
        End Function

        ' The open scanner's lines; Nothing when the port is closed or the scanner was unplugged.
        Private Shared Function Memory() As List(Of String())
            Return If(port Is Nothing, Nothing, UsbBus.ReadDevice(port))
        End Function

        Private Shared Function Scans(ByVal lines As List(Of String())) As List(Of String)
            Return lines.Where(Function(p) p(0) = "Barcode").Select(Function(p) p(1)).ToList()
        End Function

        Private Shared Function Read(ByVal name As String, ByRef text As String) As Integer
            Dim lines As List(Of String()) = Memory()
            If lines Is Nothing Then Return COMMUNICATIONS_ERROR
            text = If(UsbBus.Value(lines, name), "")
            Return text.Length
        End Function

        Private Shared Function Store(ByVal name As String, ByVal text As String) As Integer
            Dim lines As List(Of String()) = Memory()
            If lines Is Nothing Then Return COMMUNICATIONS_ERROR
            Dim line As String() = UsbBus.Line(lines, name)
            If line Is Nothing Then lines.Add(New String() {name, text}) Else line(1) = text
            UsbBus.WriteDevice(port, lines)
            Return 0
        End Function

    End Class
End Namespace
