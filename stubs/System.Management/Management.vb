' Stand-in for WMI (System.Management), which Linux does not have. It holds only what Memory_Box
' calls, and answers "Select * From CIM_USBDevice" from the USB devices that Linux lists under
' /sys/bus/usb/devices, or under the folder named by the environment variable
' MEMORY_BOX_USB_DEVICES, laid out the same way.
Imports System.IO

Public Class ManagementScope
    Public Sub New(ByVal path As String)
        Me.Path = path
    End Sub

    Public Property Path As String

    ''' <summary>There is no WMI service to reach: the devices are read by each query.</summary>
    Public Sub Connect()
    End Sub
End Class

Public Class ManagementObjectSearcher
    Private ReadOnly query As String

    Public Sub New(ByVal scope As String, ByVal query As String)
        Me.query = query
    End Sub

    ''' <summary>
    ''' One object a USB device: its Name is "USB Mass Storage Device" when one of its interfaces
    ''' has class 08, else its product string; its DeviceID is USB\VID_v&amp;PID_p\serial, upper-cased.
    ''' </summary>
    Public Function [Get]() As ManagementObjectCollection
        If Not query.Trim().EndsWith(" CIM_USBDevice", StringComparison.OrdinalIgnoreCase) Then
            Throw New NotSupportedException("Only CIM_USBDevice can be queried here: " & query)
        End If
        Dim devices As New ManagementObjectCollection
        Dim folder As String = Environment.GetEnvironmentVariable("MEMORY_BOX_USB_DEVICES")
        If String.IsNullOrEmpty(folder) Then folder = "/sys/bus/usb/devices"
        If Not Directory.Exists(folder) Then Return devices
        For Each device As String In Directory.GetDirectories(folder)
            If Not File.Exists(Path.Combine(device, "idVendor")) Then Continue For
            Dim entry As String = Path.GetFileName(device)
            Dim name As String = ReadValue(device, "product")
            For Each usbInterface As String In Directory.GetDirectories(folder, entry & ":*")
                If ReadValue(usbInterface, "bInterfaceClass") = "08" Then name = "USB Mass Storage Device"
            Next
            Dim serial As String = ReadValue(device, "serial")
            If serial = "" Then serial = entry
            Dim item As New ManagementObject
            item.Properties("Name") = name
            item.Properties("DeviceID") = ("USB\VID_" & ReadValue(device, "idVendor") & "&PID_" &
                                           ReadValue(device, "idProduct") & "\" & serial).ToUpperInvariant()
            devices.Add(item)
        Next
        Return devices
    End Function

    Private Shared Function ReadValue(ByVal folder As String, ByVal name As String) As String
        Dim file As String = Path.Combine(folder, name)
        If Not IO.File.Exists(file) Then Return ""
        Return IO.File.ReadAllText(file).Trim()
    End Function
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementObject
    Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Function GetPropertyValue(ByVal propertyName As String) As Object
        Return Properties(propertyName)
    End Function
End Class
