' Tests of the USB path: USB_CTL connected as the program connects it, answered by the stand-in device.
<TestFixture>
Public Class DeviceTests

    Private dev As String
    Private usb As USB_LIB.USB_CTL
    Private rxData() As Byte

    <SetUp>
    Public Sub Connect()
        dev = Path.Combine(Path.GetTempPath(), "qdev_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("QUADAVO_DEVICE", dev)
        usb = New USB_LIB.USB_CTL
        AddHandler usb.USB_RX_DATA, Sub(d) rxData = d
        usb.USB_INIT("1240", "63", 1000)
        usb.USB_CONNECT()
    End Sub

    <TearDown>
    Public Sub Disconnect()
        usb.USB_DISCONNECT()
        usb.Dispose()
        If Directory.Exists(dev) Then Directory.Delete(dev, True)
    End Sub

    <Test>
    Public Sub SerialNumberComesFromTheDeviceFolder()
        Directory.CreateDirectory(dev)
        File.WriteAllText(Path.Combine(dev, "serial"), "2345678")
        Assert.AreEqual(USB_LIB.USB_CTL.USB_RX_STATE.RX_OK, usb.USB_SEND(35))
        Assert.AreEqual(2345678, BitConverter.ToInt32(rxData, 0))
    End Sub

    <Test>
    Public Sub UnlockIsRefused()
        Assert.AreEqual(USB_LIB.USB_CTL.USB_RX_STATE.RX_ERR, usb.USB_SEND(37, New Byte() {1, 2, 3, 4}))
    End Sub

    <Test>
    Public Sub TableRowsAreErasedSavedCountedAndRead()
        usb.USB_SEND(8)
        usb.USB_SEND(7, Enumerable.Range(1, 32).Select(Function(i) CByte(i)).ToArray())
        usb.USB_SEND(7, Enumerable.Range(101, 32).Select(Function(i) CByte(i)).ToArray())
        Assert.AreEqual(USB_LIB.USB_CTL.USB_RX_STATE.RX_OK, usb.USB_SEND(6))
        Assert.AreEqual(2, BitConverter.ToUInt16(rxData, 0))
        usb.USB_SEND(9, New Byte() {1, 0})
        Assert.AreEqual(101, rxData(0))
        Assert.AreEqual(64, New FileInfo(Path.Combine(dev, "EP.bin")).Length)
    End Sub

End Class
