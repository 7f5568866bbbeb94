''' <summary>
''' Shared helpers that convert between hex strings (two hex digits per byte) and integers,
''' single-precision floats and ASCII text, plus an 8-bit two's-complement checksum and its check.
''' The HexSub* readers take a byte offset and a byte count and double both to index characters.
''' Floats are read and written most significant byte first, so HexToSng and SngToHex reverse each
''' other.
''' </summary>
Public Class clsFunc
    Public Shared Function CheckSum(ByVal strInput As String) As String
        Dim sum As Integer = 0
        ' A left zero keeps odd-length input in whole bytes, so "ABC" is summed as 0A and BC.
        If (strInput.Length Mod 2) = 1 Then 'odd
            strInput = "0" & strInput
        End If
        For intCount As Integer = 1 To strInput.Length / 2
            sum += System.Convert.ToInt32(strInput.Substring((intCount - 1) * 2, 2), 16)
        Next
        ' Two's-complement negation of the sum. OR with &H100 makes even a zero result at least
        ' nine binary digits long, so the last eight can always be taken. For example, "0102" sums
        ' to 3 and gives "FD", since 3 + &HFD = &H100.
        Dim strCheckSum As String = Convert.ToString(((Not sum) + 1) Or &H100, 2)
        Return Hex(Convert.ToByte(strCheckSum.Substring(strCheckSum.Length - 8), 2)).PadLeft(2, "0")


    End Function
    Public Shared Function TestCheckSum(ByVal strInput As String) As Boolean
        Dim data As Integer
        Dim sum
        sum = 0
        If (strInput.Length Mod 2) = 1 Then 'odd
            strInput = "0" & strInput
        End If
        For intCount As Integer = 1 To strInput.Length / 2
            data = Convert.ToInt32(strInput.Substring((intCount - 1) * 2, 2), 16)
            sum += data

        Next
        ' The data bytes plus their checksum add up to a multiple of 256. "0102FD" sums to &H100,
        ' whose hex ends in "00". A sum of 0 prints as "0", which is why it is checked separately.
        If sum = 0 Then Return True
        If Convert.ToString(sum, 16).EndsWith("00") Then
            Return True
        Else
            Return False
        End If


    End Function
    Public Shared Function HexSubInt(ByVal strIn As String, start As Integer, length As Integer) As Integer
        ' For example, HexSubInt("0A1B2C", 1, 1) reads "1B" and returns 27.
        Return Int32.Parse(strIn.Substring(start * 2, length * 2), System.Globalization.NumberStyles.HexNumber)
    End Function
    Private Shared Function Split(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As String
        Return hexValue.Substring(Start * 2, Length * 2)
    End Function

    Public Shared Function HexSubSng(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Single
        Return HexToSng(Split(hexValue, Start, Length))
    End Function

    Public Shared Function HexToSng(ByVal hexValue As String) As Single
        Try
            Dim ByteArray(3) As Byte
            Dim I As Integer = 0
            Dim J As Integer = 0
            ' The array holds four bytes. Input that is too long or has an odd length throws
            ' inside the loop and is rethrown as FormatException, while shorter input leaves the
            ' trailing bytes zero.
            For I = 0 To hexValue.Length - 1 Step 2
                ByteArray(J) = Byte.Parse(hexValue(I) & hexValue(I + 1), Globalization.NumberStyles.HexNumber)
                J += 1
            Next
            ' Reversing turns the big-endian hex into the order BitConverter reads on a
            ' little-endian machine, so "3F800000" gives 1.0.
            Array.Reverse(ByteArray)
            Return BitConverter.ToSingle(ByteArray, 0)
        Catch ex As Exception
            Throw New System.FormatException("The supplied hex value is either empty or in an incorrect format. Use the following format: 00000000", ex)
        End Try
    End Function
    Public Shared Function HexSubStr(ByVal strIn As String, start As Integer, length As Integer) As String
        Dim u As UInteger
        Dim s As String = ""
        strIn = strIn.Substring(start * 2, length * 2)
        For i As Integer = 0 To (strIn.Length - 1) Step 2
            u = Val("&H" + strIn.Substring(i, 2))
            ' A zero byte ends the text, like a terminator, so any bytes after it are ignored.
            If u = 0 Then Exit For
            s &= Chr(u)
        Next
        Return s
    End Function
    Public Shared Function HexSubUlng(ByVal strIn As String, start As Integer, length As Integer) As UInt64
        Return UInt64.Parse(strIn.Substring(start * 2, length * 2), System.Globalization.NumberStyles.HexNumber)
    End Function
    Public Shared Function bytToHex(bytVal As Byte) As String
        Return Convert.ToString(bytVal, 16).ToUpper.PadLeft(2, "0"c)
    End Function

    Public Shared Function UShortToHex(ushortVal As UInt16) As String
        Return Convert.ToString(ushortVal, 16).ToUpper.PadLeft(4, "0"c)
    End Function
    Public Shared Function SngToHex(ByVal SngValue As Single) As String

        Dim strHex As String = ""
        Dim bytes() As Byte = BitConverter.GetBytes(SngValue)

        ' Bytes are emitted from last to first, so 1.0 gives "3F800000". Hex() does not pad, hence
        ' PadLeft.
        For IX As Integer = bytes.GetUpperBound(0) To 0 Step -1
            strHex &= Hex(bytes(IX)).PadLeft(2, "0"c)
        Next

        Return strHex
    End Function

    Public Shared Function StrToHex(ByVal strIn As String, ByVal numOfStr As Integer) As String
        Dim c As Integer
        Dim i As Integer
        Dim strHex As String = ""

        c = strIn.Length
        ' Longer text is cut to numOfStr characters, and the result is right-padded with "0" to
        ' exactly numOfStr bytes.
        If c > (numOfStr) Then c = numOfStr

        For i = 0 To c - 1
            strHex += IntToHex(Asc(strIn.Substring(i, 1)), 2)
        Next
        strHex = strHex.PadRight(numOfStr * 2, "0"c)

        Return strHex
    End Function
    Public Shared Function IntToHex(val As Integer, numOfHex As Integer) As String
        Return Convert.ToString(val, 16).ToUpper.PadLeft(numOfHex, "0"c)
    End Function
    Public Shared Function HexSubShort(ByVal strIn As String, start As Integer, length As Integer) As Int16
        ' HexNumber parsing keeps the two's-complement bits, so "FFFF" returns -1.
        Return Int16.Parse(strIn.Substring(start * 2, length * 2), System.Globalization.NumberStyles.HexNumber)
    End Function


End Class
