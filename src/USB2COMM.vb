' Watches WMI for USB controller-device arrivals and removals. On each event it rescans Plug and
' Play entities for a matching barcode reader and reads that reader's COM port number from the
' device caption. Start_INSERT_USBHandler and Start_REMOVE_USBHandler each build a WQL query that
' polls every two seconds and hook USBAdded or USBRemoved to it; the matching Stop routine halts
' and disposes that watcher. Both handlers write the result of FindOPNDevice into config.COMport
' and raise one of the two public flags, which are the only signal they hand back to the caller.
Option Compare Binary
Option Explicit On

Imports System.Management

Module USB2COMM

    Public USB_OPN_Inserted As Boolean = False   ' available for caller (frmMain) to reset to false
    Public USB_OPN_Removed As Boolean = False   ' available for caller (frmMain) to reset to false

    ''' <summary>
    ''' Each watcher is created by its Start routine and released by its Stop routine; calling Stop
    ''' before Start does no harm because On Error Resume Next swallows the null reference.
    ''' </summary>
    Dim w_INSERT As System.Management.ManagementEventWatcher = Nothing
    Dim w_REMOVE As System.Management.ManagementEventWatcher = Nothing

    Public Sub Start_INSERT_USBHandler()
        Dim ManagementScope As New ManagementScope("root\CIMV2")
        Dim w As WqlEventQuery

        With ManagementScope
            .Options.EnablePrivileges = True
        End With

        Try
            w = New System.Management.WqlEventQuery()
            w.EventClassName = "__InstanceCreationEvent"
            ' WMI checks for new instances only every two seconds, so an insertion or removal can
            ' be reported up to that long after it happens.
            w.WithinInterval = New TimeSpan(0, 0, 2)
            w.Condition = "TargetInstance ISA 'Win32_USBControllerdevice'"
            w_INSERT = New System.Management.ManagementEventWatcher(ManagementScope, w)

            ' Set up the handler
            AddHandler w_INSERT.EventArrived, New EventArrivedEventHandler(AddressOf USBAdded)

            ' Start it
            w_INSERT.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
            If w_INSERT IsNot Nothing Then
                w_INSERT.Stop()
            End If
        End Try
    End Sub

    Public Sub Stop_INSERT_USBHandler()

        On Error Resume Next

        w_INSERT.Stop()
        w_INSERT.Dispose()
        Err.Clear()
    End Sub

    Public Sub USBAdded(ByVal sender As Object, ByVal e As EventArrivedEventArgs)
        On Error Resume Next

        ' Any USB controller device arriving triggers a full rescan, so the port is overwritten
        ' even when the new device is something else, and it becomes -1 when no reader matches.
        config.COMport = FindOPNDevice()

        If config.COMport > 0 Then USB_OPN_Inserted = True

    End Sub

    Public Sub Start_REMOVE_USBHandler()
        Dim ManagementScope As New ManagementScope("root\CIMV2")
        Dim w As WqlEventQuery

        With ManagementScope
            .Options.EnablePrivileges = True
        End With

        Try
            w = New System.Management.WqlEventQuery()
            w.EventClassName = "__InstanceDeletionEvent"
            w.WithinInterval = New TimeSpan(0, 0, 2)
            w.Condition = "TargetInstance ISA 'Win32_USBControllerdevice'"
            w_REMOVE = New System.Management.ManagementEventWatcher(ManagementScope, w)

            ' Set up the handler
            AddHandler w_REMOVE.EventArrived, New EventArrivedEventHandler(AddressOf USBRemoved)

            ' Start it
            w_REMOVE.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
            If w_REMOVE IsNot Nothing Then
                w_REMOVE.Stop()
            End If
        End Try
    End Sub

    Public Sub Stop_REMOVE_USBHandler()

        On Error Resume Next

        w_REMOVE.Stop()
        w_REMOVE.Dispose()
        Err.Clear()
    End Sub

    Public Sub USBRemoved(ByVal sender As Object, ByVal e As EventArrivedEventArgs)
        On Error Resume Next

        config.COMport = FindOPNDevice()

        ' The flag is raised only when the rescan no longer finds a reader, so removing an
        ' unrelated USB device leaves it unset.
        If config.COMport <= 0 Then USB_OPN_Removed = True

    End Sub

    ''' <summary>
    ''' Returns the COM number of the first matching entity, or -1 if none matches. Example: for the
    ''' caption "Barcode Scanner (COM7)", iCOMstart is 17 and iCOMend is 22, so Mid takes one
    ''' character from position 21, "7", and returns 7. Val yields 0 for non-digits, which callers
    ''' treat as not connected.
    ''' </summary>
    Public Function FindOPNDevice() As Integer

        On Error Resume Next

        Dim sCaption As String
        Dim iCOMstart As Integer = 0, iCOMend As Integer = 0, iRetcode As Integer = -1

        Dim searcher As New ManagementObjectSearcher(
            "Select Caption From Win32_PnPEntity Where Manufacturer Like 'OPTO ELEC%'")

        Dim collection As ManagementObjectCollection = searcher.Get()

        For Each queryObj As ManagementObject In collection

            sCaption = queryObj.Item("Caption").ToString
            ' The product text is compared upper-cased, but "(COM" is matched case-sensitively
            ' under Option Compare Binary.
            If InStr(UCase(sCaption), "BARCODE SCANNER") <> 0 Or InStr(UCase(sCaption), "OPTICON USB CODE READER") <> 0 Then

                iCOMstart = InStr(sCaption, "(COM")
                iCOMend = InStr(iCOMstart, sCaption, ")")

                If iCOMstart > 0 And iCOMend > 0 And iCOMend > iCOMstart Then

                    iRetcode = Val(Mid(sCaption, iCOMstart + 4, iCOMend - (iCOMstart + 4)))

                    Return iRetcode
                End If
            End If
        Next

        Return iRetcode

    End Function


End Module
