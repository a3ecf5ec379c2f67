Imports BEST_LIB
Imports BEST_LIB.Funzioni

' Tests of the Funzioni helpers: message file, project password encoding and destination expansion.
<TestFixture>
Public Class FunzioniTests

    <Test>
    Public Sub MessageFileLineNIsMessageN()
        Dim f As String = Path.Combine(Path.GetTempPath(), "qmsg_" & Guid.NewGuid().ToString("N") & ".ita")
        File.WriteAllLines(f, {"Benvenuto", "Nuovo progetto", "Città"}, Text.Encoding.UTF8)
        Try
            Assert.IsTrue(ReadMessageFile(f))
            Assert.AreEqual("Nuovo progetto", GetMess(1))
            Assert.AreEqual("Città", GetMess(2))
            Assert.AreEqual("", GetMess(300))
            Assert.IsFalse(ReadMessageFile(f & ".missing"))
        Finally
            File.Delete(f)
        End Try
    End Sub

    <Test>
    Public Sub PasswordEncodingIsReversible()
        Dim enc As String = encPWD("12345")
        Assert.AreNotEqual("12345", enc)
        Assert.AreEqual("12345", decPWD(enc))
        Assert.AreEqual("", encPWD(""))
        Assert.AreEqual("", decPWD("-"))
        ' a password is exactly nDigits digits 0-9
        Assert.IsTrue(ValidatePWD("12345", 5))
        Assert.IsFalse(ValidatePWD("1234", 5))
        Assert.IsFalse(ValidatePWD("123456", 5))
        Assert.IsFalse(ValidatePWD("12a45", 5))
        Assert.IsFalse(ValidatePWD("", 5))
    End Sub

    <Test>
    Public Sub ZoneGroupAndKeyboardDestinationsExpandToZones()
        ProjMan.pre_init()
        Dim e As New ecu.tECU("1:2")
        addZAC(2, e.slot, e.bus, False)
        addZAC(3, e.slot, e.bus, True)
        ProjMan.update_ecu_proj(e)

        Dim g As New grp.tGRP
        g.name = "Piano 1"
        g.clear_members()
        g.member = "1:2:2"
        g.member = "1:2:3"
        ProjMan.update_user_group_proj(g)
        Dim fb As String = ProjMan.user_groups(0).fakebus

        Dim a As New grp.tGRP
        a.clear_members()
        a.member = fb
        a.member = "1:2:3"
        ProjMan.set_allkey_grp(77, a)

        CollectionAssert.AreEqual({"1:2:2"}, expand_address_group("1:2:2"))
        CollectionAssert.AreEquivalent({"1:2:2", "1:2:3"}, expand_address_group(fb))
        CollectionAssert.AreEquivalent({"1:2:2", "1:2:3"}, expand_address_group("K77"))
        Assert.AreEqual("Piano 1", get_destination_name(fb))
        Assert.AreEqual(2, expand_object_group(fb).Count)
    End Sub

End Class
