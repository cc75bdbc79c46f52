Imports System.Text
Namespace GSMEnDecoder
    ''' <summary>
    ''' SMS PDU encoder (SMS-SUBMIT, one PDU a part) and decoder (SMS-DELIVER as a modem answers
    ''' AT+CMGR and AT+CMGL, SMSC part first).
    ''' </summary>
    Public Class SMS
        ''' <summary>The SMSC number, used by PDUEncoding when it is given no SCA.</summary>
        Public mSCA As String

        ''' <summary>The data coding scheme byte: bit 4 with class 0 is flash, 8 is UCS2.</summary>
        Public Enum EnumDCS
            Default7Bit = 0
            Default_7Bit_1Bpc = 0
            GSM = 0
            GSM_Flash = &H10
            UCS2 = 8
            UCS2_82Bit_16Bpc = 8
            UCS2_Flash = &H18
        End Enum

        ''' <summary>One information element of the user data header.</summary>
        Public Structure PDUUDH
            Public IEI As Byte
            Public IED() As Byte
        End Structure

        Public Structure SMSPARTS
            Public OA As String
            Public UD As String
            Public DCS As EnumDCS
            Public UDHI As Boolean
            Public UDH() As PDUUDH
        End Structure

        ' The GSM 03.38 default alphabet, by septet value; the escape (&H1B) leads to GSMExt.
        Private Shared ReadOnly GSMBasic As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(&H1B) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
        Private Shared ReadOnly GSMExt As New Dictionary(Of Char, Byte) From {{ChrW(12), &HA}, {"^"c, &H14}, {"{"c, &H28}, {"}"c, &H29}, {"\"c, &H2F}, {"["c, &H3C}, {"~"c, &H3D}, {"]"c, &H3E}, {"|"c, &H40}, {"€"c, &H65}}
        Private Shared RefNo As Byte

        Public Shared Function isGSMString(ByVal s As String) As Boolean
            For Each c As Char In s
                If GSMBasic.IndexOf(c) < 0 AndAlso Not GSMExt.ContainsKey(c) Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' The SMSC part of a PDU: "00" for the modem's own SMSC, else its length in octets, the
        ''' number type (91 international with "+", 81 otherwise) and the swapped digits.
        ''' </summary>
        Public Shared Function SCAEncoding(ByVal s As String) As String
            If String.IsNullOrEmpty(s) Then Return "00"
            Dim addr As String = AddressEncoding(s)
            Return (addr.Length \ 2 - 1).ToString("X2") & addr.Substring(2)
        End Function

        ''' <summary>Digit count, type and swapped digits (F-padded) of a phone number.</summary>
        Private Shared Function AddressEncoding(ByVal No As String) As String
            Dim digits As String = No.TrimStart("+"c)
            Dim sb As New StringBuilder(digits.Length.ToString("X2") & If(No.StartsWith("+"), "91", "81"))
            If digits.Length Mod 2 = 1 Then digits &= "F"
            For i As Integer = 0 To digits.Length - 1 Step 2
                sb.Append(digits(i + 1)).Append(digits(i))
            Next
            Return sb.ToString
        End Function

        ''' <summary>
        ''' One SMS-SUBMIT PDU for each part, each starting with SCAEncoding(SCA). A text too long
        ''' for one PDU is split into parts that carry the concatenation element (IEI 0: reference,
        ''' total, part number) beside the elements of UDH.
        ''' </summary>
        Public Function PDUEncoding(ByVal SCA As String, ByVal DestNo As String, ByVal Text As String, ByVal UDH() As PDUUDH, ByVal DCS As EnumDCS) As String()
            If SCA Is Nothing Then SCA = mSCA
            If UDH Is Nothing Then UDH = New PDUUDH() {}
            Dim ucs2 As Boolean = (DCS And &HC) = 8
            Dim parts As List(Of String) = SplitText(Text, ucs2, UDHBytes(UDH).Length)
            If parts.Count > 1 Then
                Dim udhList As New List(Of PDUUDH)(UDH)
                udhList.Insert(0, New PDUUDH With {.IEI = 0, .IED = New Byte(2) {}})
                UDH = udhList.ToArray
                parts = SplitText(Text, ucs2, UDHBytes(UDH).Length)
                RefNo = CByte((RefNo + 1) Mod 256)
            End If
            Dim result(parts.Count - 1) As String
            For n As Integer = 0 To parts.Count - 1
                If parts.Count > 1 Then UDH(0).IED = New Byte() {RefNo, CByte(parts.Count), CByte(n + 1)}
                Dim hdr() As Byte = UDHBytes(UDH)
                Dim ud() As Byte, udl As Integer
                If ucs2 Then
                    ud = hdr.Concat(Encoding.BigEndianUnicode.GetBytes(parts(n))).ToArray
                    udl = ud.Length
                Else
                    ' The header and its fill bits take the first skip septets.
                    Dim septets As List(Of Byte) = ToSeptets(parts(n))
                    Dim skip As Integer = (hdr.Length * 8 + 6) \ 7
                    udl = skip + septets.Count
                    ud = PackSeptets(Enumerable.Repeat(CByte(0), skip).Concat(septets).ToList)
                    Array.Copy(hdr, ud, hdr.Length)
                End If
                ' First octet: SMS-SUBMIT, 40 when a header is there; message reference 00; PID 00.
                result(n) = SCAEncoding(SCA) & If(hdr.Length > 0, "41", "01") & "00" & AddressEncoding(DestNo) & "00" & CInt(DCS).ToString("X2") & udl.ToString("X2") & BitConverter.ToString(ud).Replace("-", "")
            Next
            Return result
        End Function

        ''' <summary>The header bytes: its length, then IEI, length and data of each element.</summary>
        Private Shared Function UDHBytes(ByVal UDH() As PDUUDH) As Byte()
            If UDH.Length = 0 Then Return New Byte() {}
            Dim b As New List(Of Byte)
            b.Add(0)
            For Each u As PDUUDH In UDH
                Dim ied() As Byte = If(u.IED, New Byte() {})
                b.Add(u.IEI)
                b.Add(CByte(ied.Length))
                b.AddRange(ied)
            Next
            b(0) = CByte(b.Count - 1)
            Return b.ToArray
        End Function

        ''' <summary>
        ''' Splits a text into the parts that fit 140 octets with a header of hdrLen octets: 160
        ''' septets (an extension character takes two and is never split) or 70 UCS2 characters
        ''' without a header.
        ''' </summary>
        Private Shared Function SplitText(ByVal Text As String, ByVal ucs2 As Boolean, ByVal hdrLen As Integer) As List(Of String)
            Dim room As Integer = If(ucs2, (140 - hdrLen) \ 2, 160 - (hdrLen * 8 + 6) \ 7)
            Dim parts As New List(Of String)
            Dim cur As New StringBuilder
            Dim used As Integer = 0
            For Each c As Char In Text
                Dim size As Integer = If(Not ucs2 AndAlso GSMExt.ContainsKey(c), 2, 1)
                If used + size > room Then
                    parts.Add(cur.ToString)
                    cur.Length = 0
                    used = 0
                End If
                cur.Append(c)
                used += size
            Next
            parts.Add(cur.ToString)
            Return parts
        End Function

        ''' <summary>Septet values of a text; a character outside the alphabet becomes "?".</summary>
        Private Shared Function ToSeptets(ByVal Text As String) As List(Of Byte)
            Dim s As New List(Of Byte)
            For Each c As Char In Text
                If GSMExt.ContainsKey(c) Then
                    s.Add(&H1B)
                    s.Add(GSMExt(c))
                Else
                    s.Add(CByte(If(GSMBasic.IndexOf(c) < 0, &H3F, GSMBasic.IndexOf(c))))
                End If
            Next
            Return s
        End Function

        Private Shared Function PackSeptets(ByVal septets As List(Of Byte)) As Byte()
            Dim b((septets.Count * 7 + 7) \ 8 - 1) As Byte
            For i As Integer = 0 To septets.Count - 1
                Dim bit As Integer = i * 7
                Dim v As Integer = CInt(septets(i)) << (bit Mod 8)
                b(bit \ 8) = CByte(b(bit \ 8) Or (v And &HFF))
                If v > &HFF Then b(bit \ 8 + 1) = CByte(v >> 8)
            Next
            Return b
        End Function

        ''' <summary>The text of count septets from the start of b, the first skip dropped.</summary>
        Private Shared Function UnpackText(ByVal b() As Byte, ByVal count As Integer, ByVal skip As Integer) As String
            Dim sb As New StringBuilder
            Dim esc As Boolean = False
            For i As Integer = skip To count - 1
                Dim bit As Integer = i * 7
                Dim v As Integer = b(bit \ 8) >> (bit Mod 8)
                If bit Mod 8 > 1 AndAlso bit \ 8 + 1 < b.Length Then v = v Or (CInt(b(bit \ 8 + 1)) << (8 - bit Mod 8))
                v = v And &H7F
                If esc Then
                    Dim ext As Char = GSMExt.FirstOrDefault(Function(p) p.Value = v).Key
                    sb.Append(If(ext = Nothing, GSMBasic(v), ext))
                    esc = False
                ElseIf v = &H1B Then
                    esc = True
                Else
                    sb.Append(GSMBasic(v))
                End If
            Next
            Return sb.ToString
        End Function

        ''' <summary>
        ''' Reads an SMS-DELIVER PDU that starts with its SMSC part: the sender (OA), the data
        ''' coding, the user data header and the text.
        ''' </summary>
        Public Shared Function PDUDecoding(ByVal s As String) As SMSPARTS
            Dim b() As Byte = Enumerable.Range(0, s.Trim.Length \ 2).Select(Function(i) Convert.ToByte(s.Trim.Substring(i * 2, 2), 16)).ToArray
            Dim info As New SMSPARTS
            Dim p As Integer = b(0) + 1
            Dim fo As Byte = b(p)
            info.UDHI = (fo And &H40) <> 0
            Dim oaDigits As Integer = b(p + 1)
            Dim oaType As Byte = b(p + 2)
            Dim oaOctets As Integer = (oaDigits + 1) \ 2
            If (oaType And &H70) = &H50 Then
                info.OA = UnpackText(b.Skip(p + 3).Take(oaOctets).ToArray, oaDigits * 4 \ 7, 0)
            Else
                info.OA = If((oaType And &H70) = &H10, "+", "")
                For i As Integer = 0 To oaOctets - 1
                    info.OA &= (b(p + 3 + i) And &HF).ToString("X") & (b(p + 3 + i) >> 4).ToString("X")
                Next
                info.OA = info.OA.Substring(0, info.OA.Length - oaOctets * 2 + oaDigits)
            End If
            p += 3 + oaOctets + 1
            Dim dcs As Byte = b(p)
            info.DCS = CType(dcs, EnumDCS)
            p += 1 + 7
            Dim udl As Integer = b(p)
            Dim ud() As Byte = b.Skip(p + 1).ToArray
            Dim hdrLen As Integer = 0
            Dim udh As New List(Of PDUUDH)
            If info.UDHI Then
                hdrLen = ud(0) + 1
                Dim i As Integer = 1
                While i < hdrLen
                    udh.Add(New PDUUDH With {.IEI = ud(i), .IED = ud.Skip(i + 2).Take(ud(i + 1)).ToArray})
                    i += 2 + ud(i + 1)
                End While
            End If
            info.UDH = udh.ToArray
            ' The alphabet: bits 2-3 in the general groups, bit 2 in group F, UCS2 in group E.
            Dim alphabet As Integer = 0
            If (dcs And &HC0) = 0 Then alphabet = (dcs >> 2) And 3
            If (dcs And &HF0) = &HF0 Then alphabet = (dcs >> 2) And 1
            If (dcs And &HF0) = &HE0 Then alphabet = 2
            If alphabet = 2 Then
                info.UD = Encoding.BigEndianUnicode.GetString(ud, hdrLen, udl - hdrLen)
            ElseIf alphabet = 1 Then
                info.UD = Encoding.GetEncoding(28591).GetString(ud, hdrLen, udl - hdrLen)
            Else
                info.UD = UnpackText(ud, udl, (hdrLen * 8 + 6) \ 7)
            End If
            Return info
        End Function
    End Class
End Namespace
