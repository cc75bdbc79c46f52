Imports GSMModem.GSMEnDecoder

Public Class GSMEnDecoderTests
    <Fact>
    Public Sub EncodesAndDecodesKnownPdus()
        ' The decoded sender, text and UDHI flag are checked against values fixed in the test,
        ' with no SMSC given by the caller.
        Dim got As SMS.SMSPARTS = SMS.PDUDecoding("07911326040000F0040B911346610089F60000208062917314080CC8F71D14969741F977FD07")
        Assert.Equal("+31641600986", got.OA)
        Assert.Equal("How are you?", got.UD)
        Assert.False(got.UDHI)

        Dim enc As New SMS
        Assert.Equal("0001000B916407281553F800000AE8329BFD4697D9EC37", enc.PDUEncoding("", "+46708251358", "hellohello", Nothing, SMS.EnumDCS.GSM).Single)
        ' AT+CMGS counts the octets after the SMSC part, as GSMDevice.SendONESMS works it out.
        For Each smsc As String In {"", "+8613800100500"}
            ' A non-empty SMSC changes only the leading SMSC part of the PDU. Both loops expect
            ' the rest to start with "01000B91".
            Dim pdu As String = enc.PDUEncoding(smsc, "+46708251358", "hellohello", New SMS.PDUUDH() {}, SMS.EnumDCS.GSM)(0)
            Assert.Equal(If(smsc = "", "00", "0891683108100005F0"), SMS.SCAEncoding(smsc))
            Assert.StartsWith(SMS.SCAEncoding(smsc) & "01000B91", pdu)
            ' Hex uses two characters per octet, so (PDU length − SMSC-part length) / 2 is the
            ' octet count given to AT+CMGS. It is 22 for both SMSC values because the SMSC part is
            ' excluded.
            Dim smslen As Integer = (pdu.Length - SMS.SCAEncoding(smsc).Length) / 2
            Assert.Equal(22, smslen)
        Next
    End Sub

    <Theory>
    <InlineData("", "Hi {all} at 5€ ~ [ok]", SMS.EnumDCS.GSM, 0)>
    <InlineData("+8613800100500", "你好, world", SMS.EnumDCS.UCS2, 0)>
    <InlineData("+8613800100500", "Flash @home", SMS.EnumDCS.GSM_Flash, 0)>
    <InlineData("", "闪信", SMS.EnumDCS.UCS2_Flash, 0)>
    <InlineData("+8613800100500", "to port", SMS.EnumDCS.GSM, 2948)>
    Public Sub RoundTripsThroughSubmitAndDeliver(ByVal smsc As String, ByVal text As String, ByVal dcs As SMS.EnumDCS, ByVal port As Integer)
        Dim udh() As SMS.PDUUDH = Nothing
        ' The port is split into a high and a low byte, followed by two zero bytes. For 2948: 2948
        ' >> 8 = 11 (&HB) and 2948 And &HFF = &H84, which is what 669 expects back.
        If port > 0 Then udh = {New SMS.PDUUDH With {.IEI = 5, .IED = {CByte(port >> 8), CByte(port And &HFF), 0, 0}}}
        Dim pdu As String = New SMS().PDUEncoding(smsc, "13912345678", text, udh, dcs).Single
        Dim got As SMS.SMSPARTS = SMS.PDUDecoding(Modem.Modem.SubmitToDeliver(pdu))
        Assert.Equal("13912345678", got.OA)
        Assert.Equal(text, got.UD)
        Assert.Equal(dcs, got.DCS)
        Assert.Equal(port > 0, got.UDHI)
        If port > 0 Then Assert.Equal({CByte(5), CByte(&HB), CByte(&H84), CByte(0), CByte(0)}, {got.UDH(0).IEI}.Concat(got.UDH(0).IED))
    End Sub

    <Fact>
    Public Sub CountsPartsAtTheirLimits()
        Dim enc As New SMS
        Assert.True(SMS.isGSMString("@£$ {€}"))
        Assert.False(SMS.isGSMString("你好"))
        ' In 7-bit, 160 letters fit one part and 161 need two. 81 '€' also need two, because each
        ' '€' takes two septets (escape plus code): 81 × 2 = 162 > 160.
        Assert.Single(enc.PDUEncoding("1234", "1234", New String("a"c, 160), Nothing, SMS.EnumDCS.Default7Bit))
        Assert.Equal(2, enc.PDUEncoding("1234", "1234", New String("a"c, 161), Nothing, SMS.EnumDCS.Default7Bit).Length)
        Assert.Equal(2, enc.PDUEncoding("1234", "1234", New String("€"c, 81), Nothing, SMS.EnumDCS.Default7Bit).Length)
        Assert.Single(enc.PDUEncoding("1234", "1234", New String("好"c, 70), Nothing, SMS.EnumDCS.UCS2_82Bit_16Bpc))
        ' 70 UCS2 characters fit one part, but 135 need three, so two parts of a split UCS2
        ' message hold fewer than 135 characters.
        Assert.Equal(3, enc.PDUEncoding("1234", "1234", New String("好"c, 135), Nothing, SMS.EnumDCS.UCS2).Length)
    End Sub

    <Theory>
    <InlineData(SMS.EnumDCS.GSM, 40)>
    <InlineData(SMS.EnumDCS.UCS2, 30)>
    Public Sub LongTextIsSplitAndJoinedOutOfOrder(ByVal dcs As SMS.EnumDCS, ByVal count As Integer)
        ' In GSM, "abcdefghi{" is 10 characters but 11 septets because '{' is escaped, so 40
        ' copies give 440 septets. In UCS2, 30 × 5 = 150 characters. Both cases are expected to
        ' split into exactly three parts.
        Dim text As String = String.Concat(Enumerable.Repeat(If(dcs = SMS.EnumDCS.GSM, "abcdefghi{", "零一二三四"), count))
        Dim parts() As String = New SMS().PDUEncoding("+8613800100500", "+8613912345678", text, Nothing, dcs)
        Assert.Equal(3, parts.Length)
        ' The device is never opened. onReceivedSMS is fed the parts in order 2, 0, 1, and a
        ' single joined ReceivedSMS event is expected.
        Dim dev As New GSMDevice("/dev/ttyUSB99", 115200)
        Dim got As New List(Of String)
        AddHandler dev.ReceivedSMS, Sub(fromNo, msg, encode, port) got.Add(fromNo & ":" & msg)
        For Each n As Integer In {2, 0, 1}
            dev.onReceivedSMS(Modem.Modem.SubmitToDeliver(parts(n)))
        Next
        Assert.Equal({"+8613912345678:" & text}, got)
    End Sub
End Class
