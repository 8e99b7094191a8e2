' Reads two temperature sensors and a raw ADC count from a USB HID device and shows them on the
' form. When the device is detected, the handler logs its attributes, sizes the shared output
' buffer to the device's output report length and starts the timer. Each timer tick sends that
' buffer, and each reply is decoded in the data-received handler as three 16-bit values, high byte
' first. Removing the device stops the timer, so no more requests are sent.
Imports NetHIDLibrary

Public Class Form1

    Private Const lm35vref As Double = 1800.0 '1800mV = 1.8V
    Private Const lm35res As Double = 10.0 '10mV/ºC
    ''' <summary>
    ''' Full-scale count of the 12-bit ADC, so a count of 4095 corresponds to lm35vref millivolts.
    ''' </summary>
    Private Const max12bit As Double = 4095.0 '(2^12)-1
    ''' <summary>
    ''' Nothing until the detection handler resizes it, and the tick handler writes index 1, so
    ''' detection must run first and the report length must be at least 2.
    ''' </summary>
    Private outputBuffer As Byte()

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        HidControl1.VendorID = &H1234  'this is the VendorID of the HID device we are connecting to.  
        HidControl1.ProductID = &H1    'this is the ProductID of the HID device we are connecting to.
        HidControl1.UseControlTransferOnly = False

    End Sub

    Private Sub HidControl1_OnCloseCommunications(sender As Object, msg As String) Handles HidControl1.OnCloseCommunications

        'did our device stop communicating with the host?
        TextBox1.AppendText("Communication closed at: " & Now.ToShortTimeString & vbCrLf & " Error Message: " & msg & vbCrLf)
    End Sub

    Private Sub HidControl1_OnDataReceived(sender As Object, data() As Byte) Handles HidControl1.OnDataReceived
        Dim temp As UInt16

        ' Bytes 1 and 2 hold the DS1820 reading, high byte first; byte 0 is not read. For example,
        ' &H01 and &H91 combine to &H0191, which is 401.
        temp = (data(1) And 255)
        temp = (temp << 8) + data(2)
        dsValue.Text = getTempFromDS1820(temp).ToString("00.000")

        ' Bytes 3 and 4 hold the LM35 ADC count, combined the same way.
        temp = (data(3) And 255)
        temp = (temp << 8) + data(4)
        lmValue.Text = getTempFromLM35(temp).ToString("00.000")

        ' Bytes 5 and 6 are shown as a plain count with no conversion.
        temp = (data(5) And 255)
        temp = (temp << 8) + data(6)
        adcValue.Text = temp.ToString
    End Sub

    Private Sub HidControl1_OnDeviceAttached(sender As Object, e As DeviceAttributes) Handles HidControl1.OnDeviceAttached
        ' The detection handler also starts the timer, so either event starts polling.
        tmrContinuousDataCollect.Start()
        Label1.Text = "Device attached"
    End Sub

    Private Sub HidControl1_OnDeviceDetected(sender As Object, e As DeviceAttributes) Handles HidControl1.OnDeviceDetected

        Label1.Text = "Device detected"
        With TextBox1
            .AppendText("**********************************************************" & vbCrLf)
            .AppendText("Device connected at: " & Now.ToShortTimeString & vbCrLf)
            .AppendText("**********************************************************" & vbCrLf)
            .AppendText("Vendor ID: " & e.VENDOR_ID.ToString & vbCrLf)
            .AppendText("Product ID: " & e.PRODUCT_ID.ToString & vbCrLf)
            .AppendText("Version number: " & e.VERSION_NUMBER.ToString & vbCrLf)
            .AppendText("Structure size: " & e.STRUCTURE_SIZE.ToString & vbCrLf)
            .AppendText("Feature report byte length: " & e.FEATURE_REPORT_BYTE_LENGTH.ToString & vbCrLf)
            .AppendText("Input report byte length: " & e.INPUT_REPORT_BYTE_LENGTH.ToString & vbCrLf)
            .AppendText("Number feature button caps: " & e.NUMBER_FEATURE_BUTTON_CAPS.ToString & vbCrLf)
            .AppendText("Number feature data indices: " & e.NUMBER_FEATURE_DATA_INDICES.ToString & vbCrLf)
            .AppendText("Number feature value caps: " & e.NUMBER_FEATURE_VALUE_CAPS.ToString & vbCrLf)
            .AppendText("Number input button caps: " & e.NUMBER_INPUT_BUTTON_CAPS.ToString & vbCrLf)
            .AppendText("Number input data indices: " & e.NUMBER_INPUT_DATA_INDICES.ToString & vbCrLf)
            .AppendText("Number input value caps: " & e.NUMBER_INPUT_VALUE_CAPS.ToString & vbCrLf)
            .AppendText("Number link collection nodes: " & e.NUMBER_LINK_COLLECTION_NODES.ToString & vbCrLf)
            .AppendText("Number output button caps: " & e.NUMBER_OUTPUT_BUTTON_CAPS.ToString & vbCrLf)
            .AppendText("Number output data indices: " & e.NUMBER_OUTPUT_DATA_INDICES.ToString & vbCrLf)
            .AppendText("Number output value caps: " & e.NUMBER_OUTPUT_VALUE_CAPS.ToString & vbCrLf)
            .AppendText("Output report byte length: " & e.OUTPUT_REPORT_BYTE_LENGTH.ToString & vbCrLf)
            .AppendText("Usage: " & e.USAGE.ToString & vbCrLf)
            .AppendText("Usage page: " & e.USAGE_PAGE.ToString & vbCrLf)
        End With

        ' The buffer takes the device's output report length, and any new slots are zero.
        Array.Resize(outputBuffer, e.OUTPUT_REPORT_BYTE_LENGTH)
        tmrContinuousDataCollect.Enabled = True
        tmrContinuousDataCollect.Start()
    End Sub

    Private Sub HidControl1_OnDeviceRemoved(sender As Object, e As DeviceAttributes) Handles HidControl1.OnDeviceRemoved
        tmrContinuousDataCollect.Stop()
        Label1.Text = "Device removed"
    End Sub

    Private Sub tmrContinuousDataCollect_Tick(sender As Object, e As EventArgs) Handles tmrContinuousDataCollect.Tick
        ' Byte 1 is set to &HFF before every exchange, and byte 0 is left as it is.
        outputBuffer(1) = &HFF
        HidControl1.ReadAndWriteToDevice(outputBuffer)
    End Sub

    Private Function getTempFromLM35(Value As UInt16) As Double
        ' The count is scaled to millivolts, then divided by 10 mV per degree. For example, 2275 *
        ' 1800 / 4095 = 1000 mV, which gives 100.0 degrees.
        Return (Value * lm35vref / max12bit) / lm35res
    End Function

    Private Function getTempFromDS1820(Value As UInt16) As Double
        Dim a As Double
        Dim b As Double

        ' The value counts sixteenths of a degree. The upper bits give whole degrees and the low 4
        ' bits give the fraction. For example, 401 >> 4 = 25 and 401 And 15 = 1, which gives 25 +
        ' 0.0625 = 25.0625.
        a = (Value >> 4) 'the integer portion
        b = (Value And &HF) * 0.0625 'the fractional part

        Return a + b
    End Function
End Class
