' Stand-in for the HID library's HidControl and for the USB sensor board. The board is a text
' file named by the environment variable NETHID_DEVICE, plugged in while the file exists. Its
' lines are NAME=value: each DeviceAttributes member by name with a decimal value, and
' INPUT_REPORT= hex bytes, the input report the board answers each read with. Output reports
' are written as hex to the device file's name with ".out" added.

Public Class HidControl
    Inherits Control

    Public Event OnDeviceDetected(sender As Object, e As DeviceAttributes)
    Public Event OnDeviceAttached(sender As Object, e As DeviceAttributes)
    Public Event OnDeviceRemoved(sender As Object, e As DeviceAttributes)
    Public Event OnDataReceived(sender As Object, data() As Byte)
    Public Event OnCloseCommunications(sender As Object, msg As String)

    Public Property VendorID As UShort
    Public Property ProductID As UShort
    Public Property UseControlTransferOnly As Boolean

    Private WithEvents pollTimer As New Timer With {.Interval = 500, .Enabled = True}
    Private attached As DeviceAttributes
    Private devicePath As String

    Private Sub pollTimer_Tick(sender As Object, e As EventArgs) Handles pollTimer.Tick
        Dim path = Environment.GetEnvironmentVariable("NETHID_DEVICE")
        Dim found As DeviceAttributes = Nothing
        Try
            If path <> "" AndAlso File.Exists(path) Then found = ReadAttributes(path)
        Catch ex As IOException
        End Try
        If found IsNot Nothing AndAlso (found.VENDOR_ID <> VendorID OrElse found.PRODUCT_ID <> ProductID) Then found = Nothing

        If found IsNot Nothing AndAlso attached Is Nothing Then
            attached = found
            devicePath = path
            RaiseEvent OnDeviceDetected(Me, found)
            RaiseEvent OnDeviceAttached(Me, found)
        ElseIf found Is Nothing AndAlso attached IsNot Nothing Then
            Dim last = attached
            attached = Nothing
            RaiseEvent OnDeviceRemoved(Me, last)
        End If
    End Sub

    Private Shared Function ReadAttributes(path As String) As DeviceAttributes
        Dim attributes As New DeviceAttributes
        For Each line In File.ReadAllLines(path)
            Dim parts = line.Split("="c)
            Dim field = GetType(DeviceAttributes).GetField(parts(0).Trim())
            If field IsNot Nothing AndAlso parts.Length = 2 Then field.SetValue(attributes, Integer.Parse(parts(1)))
        Next
        Return attributes
    End Function

    Public Sub ReadAndWriteToDevice(buffer As Byte())
        Dim data As Byte()
        Try
            File.WriteAllText(devicePath & ".out", BitConverter.ToString(buffer).Replace("-", " ") & Environment.NewLine)
            Dim report = File.ReadAllLines(devicePath).First(Function(line) line.StartsWith("INPUT_REPORT="))
            data = report.Substring("INPUT_REPORT=".Length).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(hex) Convert.ToByte(hex, 16)).ToArray()
        Catch ex As Exception
            RaiseEvent OnCloseCommunications(Me, ex.Message)
            Return
        End Try
        RaiseEvent OnDataReceived(Me, data)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then pollTimer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
