' Drives the real Form1 against a stand-in board: a device file in a temporary folder that
' NETHID_DEVICE names.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A random folder name gives each test instance its own device file, and Dispose removes the
    ''' whole folder, including any ".out" file.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly device As String = Path.Combine(folder, "device.txt")
    Private ReadOnly form As New TestHid.Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' This is set before Show so that the control's 500 ms poll already knows the path; the
        ' file does not exist yet, so the board counts as unplugged.
        Environment.SetEnvironmentVariable("NETHID_DEVICE", device)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Environment.SetEnvironmentVariable("NETHID_DEVICE", Nothing)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Each line follows the NAME=value form that ReadAttributes parses. The poll compares only the
    ''' vendor and product IDs, so rewriting the report while attached changes the next read without
    ''' a detach.
    ''' </summary>
    Private Sub WriteDevice(productId As Integer, report As String)
        File.WriteAllLines(device, {"VENDOR_ID=4660", "PRODUCT_ID=" & productId, "NUMBER_INPUT_DATA_INDICES=8",
                                    "OUTPUT_REPORT_BYTE_LENGTH=9",
                                    "USAGE_PAGE=65280", "INPUT_REPORT=" & report})
    End Sub

    Private Function Shown(name As String) As String
        Return form.Controls.Find(name, True)(0).Text
    End Function

    ''' <summary>
    ''' This pumps the message loop so the form's timers and events run on this thread. A false
    ''' result holds only after the whole timeout.
    ''' </summary>
    Private Function WaitFor(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim clock = Stopwatch.StartNew()
        Do Until condition() OrElse clock.Elapsed.TotalSeconds > seconds
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub AttachesOnlyABoardWithTheFormsIds()
        WriteDevice(2, "00 01 91 03 E8 12 34")
        ' With product 2 the poll drops the attributes, so the label must not change for 1.5 s,
        ' about three ticks.
        Assert.False(WaitFor(Function() Shown("Label1") <> "Device disconnected", 1.5))

        WriteDevice(1, "00 01 91 03 E8 12 34")
        Assert.True(WaitFor(Function() Shown("Label1") = "Device attached", 5))
        Assert.Contains("Vendor ID: 4660", Shown("TextBox1"))
        Assert.Contains("Usage page: 65280", Shown("TextBox1"))
    End Sub

    <Fact>
    Public Sub ShowsTheReadingsOfEachInputReport()
        WriteDevice(1, "00 01 91 03 E8 12 34")
        Assert.True(WaitFor(Function() Shown("adcValue") = "4660", 5))
        Assert.Equal("25.063", Shown("dsValue"))
        Assert.Equal("43.956", Shown("lmValue"))
        ' The output report is written as space-separated hex, so its nine entries match
        ' OUTPUT_REPORT_BYTE_LENGTH.
        Dim written = File.ReadAllText(device & ".out").Trim().Split(" "c)
        Assert.Equal("FF", written(1))
        Assert.Equal(9, written.Length)

        WriteDevice(1, "00 01 98 07 FF 00 07")
        Assert.True(WaitFor(Function() Shown("adcValue") = "7", 5))
        Assert.Equal("25.500", Shown("dsValue"))
        Assert.Equal("89.978", Shown("lmValue"))
    End Sub

    <Fact>
    Public Sub StopsWritingOnceTheBoardIsRemoved()
        WriteDevice(1, "00 01 91 03 E8 12 34")
        Assert.True(WaitFor(Function() File.Exists(device & ".out"), 5))

        File.Delete(device)
        Assert.True(WaitFor(Function() Shown("Label1") = "Device removed", 5))
        ' This is deleted only after removal shows, so a new ".out" file would mean a write after
        ' removal.
        File.Delete(device & ".out")
        Assert.False(WaitFor(Function() File.Exists(device & ".out"), 2))
    End Sub

    <Fact>
    Public Sub LogsClosedCommunicationWhenTheReportIsNotHex()
        ' "ZZ" makes Convert.ToByte throw, and ReadAndWriteToDevice turns the exception into
        ' OnCloseCommunications with its message.
        WriteDevice(1, "00 01 ZZ")
        Assert.True(WaitFor(Function() Shown("TextBox1").Contains("Communication closed at:"), 5))
        Assert.Matches("Error Message: \S", Shown("TextBox1"))
    End Sub
End Class
