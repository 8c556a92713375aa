' Converts between hex text, where each byte is two hex digits, and .NET values. Readers slice the
' text by byte offset and byte count (start*2, length*2) and parse the slice into integers,
' floats, IP and MAC bytes, dates, times or text; writers format values back into fixed-width
' uppercase hex. Endian-aware overloads turn the slice into bytes with HexToBytArr, compare the
' requested DATA_ENDIAN with Get_Os_Endian, and reverse the bytes when the two differ before
' BitConverter reads them. Also provides byte-sum checksums, percent-style escaping of a fixed
' character set, a Buddhist/Christian year shift, IP text checks and a UDP listener lookup, all
' through shared methods.
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Net
Imports System.Globalization
Imports System.Net.NetworkInformation

Public Class Func
    ''' <summary>
    ''' The characters EnCodeStr turns into "%" plus two hex digits. DeCodeStr searches with the
    ''' same set after its first "%", so changing this array affects both directions.
    ''' </summary>
    Public Shared ReadOnly arrChrEnCode As Char() = {"%"c, "["c, "]"c, " "c, "="c}

#Region "Subsystem"
    ''' <summary>
    ''' Every endian overload compares its argument with this result and reverses its byte array
    ''' only when they differ.
    ''' </summary>
    Public Shared Function Get_Os_Endian() As DATA_ENDIAN
        If BitConverter.IsLittleEndian Then
            Return DATA_ENDIAN.__L_ENDIAN
        Else
            Return DATA_ENDIAN.__B_ENDIAN
        End If
    End Function
#End Region

#Region "Reformator"
    ''' <summary>
    ''' Splits on "/" and space and reads the parts as day, month, year; a trailing time is split
    ''' off and ignored. Example: "25/12/2023 10:00" gives 25 Dec 2023. The year part must be a full
    ''' year.
    ''' </summary>
    Public Shared Function StrDateToDate(ByVal strShortDate As String) As Date
        Dim strArr() As String = strShortDate.Split("/"c, " "c)
        Return New Date(Integer.Parse(strArr(2)), Integer.Parse(strArr(1)), Integer.Parse(strArr(0)))
    End Function

    ''' <summary>
    ''' Adds prefixYear to a short year part. Example: "05/03/21" with 2000 gives 5 Mar 2021.
    ''' </summary>
    Public Shared Function StrDateToDate(ByVal strShortDate As String, ByVal prefixYear As Integer) As Date
        Dim strArr() As String = strShortDate.Split("/"c, " "c)
        Return New Date(prefixYear + Integer.Parse(strArr(2)), Integer.Parse(strArr(1)), Integer.Parse(strArr(0)))
    End Function

    ''' <summary>
    ''' Keeps only the hour, minute and second of the parsed value and adds them to MinDate. The
    ''' parsed date and any fractional seconds are dropped.
    ''' </summary>
    Public Shared Function StrTimeToDate(ByVal strShortDate As String, ByVal Provider As IFormatProvider, ByVal MinDate As Date) As Date
        Dim d As Date
        d = Date.Parse(strShortDate, Provider)
        Return MinDate + New TimeSpan(d.Hour, d.Minute, d.Second)
    End Function
#End Region

#Region "Sub Hex"
    ''' <summary>
    ''' Uses VB's "&amp;H" string conversion, so "FF" gives 255.
    ''' </summary>
    Public Shared Function HexToInt(ByVal strIn As String) As Integer
        Return CInt("&H" & strIn)
    End Function
    ''' <summary>
    ''' Pads to at least numOfHex digits and never truncates. Example: 26 with width 4 gives "001A".
    ''' </summary>
    Public Shared Function UInt16ToHex(ByVal val As UInt16, ByVal numOfHex As Integer) As String
        Return Convert.ToString(CInt(val), 16).ToUpper.PadLeft(numOfHex, "0"c)
    End Function
    ''' <summary>
    ''' start and length count bytes, not characters. The digits are parsed in text order. Example:
    ''' "0A0B0C0D", start 2, length 2 gives "0C0D" = 3085.
    ''' </summary>
    Public Shared Function HexSubInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Integer
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Return Integer.Parse(subData, Globalization.NumberStyles.HexNumber)
    End Function

    ''' <summary>
    ''' BitConverter.ToInt32 reads only the first four bytes and needs at least four, so length must
    ''' be 4 or more. Example on a little-endian host: "01000000" gives 1 with __L_ENDIAN, and
    ''' 16777216 with __B_ENDIAN because the bytes are reversed first.
    ''' </summary>
    Public Shared Function HexSubInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer, ByVal endian As DATA_ENDIAN) As Integer
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Dim arr() As Byte = Func.HexToBytArr(subData)
        If Not Func.Get_Os_Endian = endian Then Array.Reverse(arr)
        Return BitConverter.ToInt32(arr, 0)
    End Function

    ''' <summary>
    ''' Byte.Parse overflows if the slice is wider than one byte, so length is expected to be 1.
    ''' </summary>
    Public Shared Function HexSubByte(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Byte
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Return Byte.Parse(subData, Globalization.NumberStyles.HexNumber)
    End Function

    ''' <summary>
    ''' Reads four bytes (8 hex digits) starting at byte offset start, in text order. Example:
    ''' "C0A80001" gives 192, 168, 0, 1.
    ''' </summary>
    Public Shared Function HexToIP(ByVal strIn As String, ByVal start As Integer) As Byte()
        Dim bytResult(0 To 3) As Byte
        Dim HexIP As String = strIn.Substring(start * 2, 8)
        Dim intArr As Integer = 0
        For intHex As Integer = 0 To 7 Step 2
            bytResult(intArr) = Byte.Parse(HexIP.Substring(intHex, 2), Globalization.NumberStyles.HexNumber)
            intArr += 1
        Next
        Return bytResult
    End Function
    ''' <summary>
    ''' The six address bytes keep the order they have in the text.
    ''' </summary>
    Public Shared Function HexToMacAddress(ByVal strIn As String, ByVal start As Integer) As Byte()
        Return HexSubBytArr(strIn, start, 6)
    End Function

#Region "Hex to Bytes"
    ''' <summary>
    ''' Expects an even number of digits; an empty string gives an empty array. The bound uses "/"
    ''' and is converted back to Integer.
    ''' </summary>
    Public Shared Function HexToBytArr(ByVal strIn As String) As Byte()
        Dim bytArr(0 To strIn.Length / 2 - 1) As Byte
        Dim bytIndex As Integer = 0
        For i As Integer = 0 To strIn.Length - 1 Step 2
            bytArr(bytIndex) = Byte.Parse(strIn.Substring(i, 2), Globalization.NumberStyles.HexNumber)
            bytIndex += 1
        Next
        Return bytArr
    End Function

    ''' <summary>
    ''' Equivalent to HexToBytArr on the slice. A length of 0 gives an empty array.
    ''' </summary>
    Public Shared Function HexSubBytArr(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Byte()
        Dim bytArr(0 To length - 1) As Byte
        Dim strSub As String = strIn.Substring(start * 2, length * 2)
        Dim bytIndex As Integer = 0
        For i As Integer = 0 To (length * 2) - 1 Step 2
            bytArr(bytIndex) = Byte.Parse(strSub.Substring(i, 2), Globalization.NumberStyles.HexNumber)
            bytIndex += 1
        Next
        Return bytArr
    End Function
#End Region

    ''' <summary>
    ''' Parses the slice as one number in text order, so up to 8 bytes fit.
    ''' </summary>
    Public Shared Function HexSubUlng(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As ULong
        Dim subData As String
        subData = strIn.Substring(start * 2, length * 2)
        Return ULong.Parse(subData, Globalization.NumberStyles.HexNumber)
    End Function
    ''' <summary>
    ''' Needs at least 4 bytes for BitConverter.ToUInt32; the bytes are reversed when the requested
    ''' order differs from the host order.
    ''' </summary>
    Public Shared Function HexSubUInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer, ByVal endian As DATA_ENDIAN) As UInteger
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Dim arr() As Byte = Func.HexToBytArr(subData)
        If Not Func.Get_Os_Endian = endian Then Array.Reverse(arr)
        Return BitConverter.ToUInt32(arr, 0)
    End Function
    ''' <summary>
    ''' Text-order parse; the slice may be at most 4 bytes.
    ''' </summary>
    Public Shared Function HexSubUInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As UInteger
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Return UInteger.Parse(subData, Globalization.NumberStyles.HexNumber)
    End Function
    ''' <summary>
    ''' Text-order parse; the slice may be at most 2 bytes.
    ''' </summary>
    Public Shared Function HexSubUShort(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As UShort
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Return UShort.Parse(subData, Globalization.NumberStyles.HexNumber)
    End Function
    ''' <summary>
    ''' Needs at least 2 bytes. Example on a little-endian host: "0100" gives 1 with __L_ENDIAN and
    ''' 256 with __B_ENDIAN.
    ''' </summary>
    Public Shared Function HexSubUShort(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer, ByVal endian As DATA_ENDIAN) As UShort
        Dim subData As String = String.Empty
        subData = strIn.Substring(start * 2, length * 2)
        Dim arr() As Byte = Func.HexToBytArr(subData)
        If Not Func.Get_Os_Endian = endian Then Array.Reverse(arr)
        Return BitConverter.ToUInt16(arr, 0)
    End Function

    ''' <summary>
    ''' No reversal is done, so the bytes are read in host order. On a little-endian host "0100"
    ''' gives 1.
    ''' </summary>
    Public Shared Function HexSubShort(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Short
        Dim subArrByt() As Byte = Func.HexToBytArr(strIn.Substring(start * 2, length * 2))
        Return BitConverter.ToInt16(subArrByt, 0)
    End Function

    ''' <summary>
    ''' Convert.ToString prints negatives in two's complement, so -1 gives "FFFFFFFF".
    ''' </summary>
    Public Shared Function IntToHex(ByVal val As Integer) As String
        Return Convert.ToString(val, 16).ToUpper.PadLeft(8, "0"c)
    End Function
    ''' <summary>
    ''' Takes the host-order bytes, reverses them when the requested order differs, and prints the
    ''' result reread as a host-order unsigned number. Example on a little-endian host with val 1:
    ''' __L_ENDIAN gives "00000001" and __B_ENDIAN gives "01000000". The Int64 cast keeps the value
    ''' positive, so the output stays at 8 digits.
    ''' </summary>
    Public Shared Function IntToHex(ByVal val As Integer, ByVal endian As DATA_ENDIAN) As String
        Dim arrByte() As Byte = BitConverter.GetBytes(val)
        If Not Func.Get_Os_Endian = endian Then Array.Reverse(arrByte)
        Return Convert.ToString(CType(BitConverter.ToUInt32(arrByte, 0), Int64), 16).ToUpper.PadLeft(8, "0"c)
    End Function
    ''' <summary>
    ''' Walks the bytes from the highest index down. On a little-endian host this writes the most
    ''' significant byte first, so 0x1234 gives "00001234".
    ''' </summary>
    Public Shared Function UIntToHex(ByVal val As UInteger) As String
        Dim arrByte() As Byte = Nothing
        Dim strByte As String = String.Empty

        arrByte = BitConverter.GetBytes(val)

        For i As Integer = arrByte.GetUpperBound(0) To 0 Step -1
            strByte &= Hex(arrByte(i)).PadLeft(2, "0"c)
        Next
        Return strByte
    End Function
    ''' <summary>
    ''' Writes the bytes in array order after any reversal. On a little-endian host, 0x1234 gives
    ''' "00001234" with __B_ENDIAN and "34120000" with __L_ENDIAN.
    ''' </summary>
    Public Shared Function UIntToHex(ByVal val As UInteger, ByVal endian As DATA_ENDIAN) As String
        Dim arrByte() As Byte = Nothing
        Dim strByte As String = String.Empty

        arrByte = BitConverter.GetBytes(val)

        If Not Get_Os_Endian = endian Then Array.Reverse(arrByte)

        For i As Integer = 0 To arrByte.Length - 1
            strByte &= Hex(arrByte(i)).PadLeft(2, "0"c)
        Next

        Return strByte
    End Function

    ''' <summary>
    ''' Widening to Int32 selects the Convert.ToString overload that accepts a radix.
    ''' </summary>
    Public Shared Function UShortToHex(ByVal val As UShort) As String
        Return Convert.ToString(CType(val, Int32), 16).ToUpper.PadLeft(4, "0"c)
    End Function
    ''' <summary>
    ''' Same scheme as UIntToHex with endian, over two bytes. On a little-endian host, 0x1234 with
    ''' __L_ENDIAN gives "3412".
    ''' </summary>
    Public Shared Function UShortToHex(ByVal val As UShort, ByVal endian As DATA_ENDIAN) As String
        Dim strByte As String = String.Empty

        Dim arrByte() As Byte = BitConverter.GetBytes(val)
        If Not Get_Os_Endian = endian Then Array.Reverse(arrByte)

        For i As Integer = 0 To arrByte.Length - 1
            strByte &= Hex(arrByte(i)).PadLeft(2, "0"c)
        Next
        Return strByte
    End Function

    ''' <summary>
    ''' Negative values print as 16-bit two's complement, so -2 gives "FFFE".
    ''' </summary>
    Public Shared Function ShortToHex(ByVal val As Short) As String
        Return Convert.ToString(val, 16).ToUpper.PadLeft(4, "0"c)
    End Function

    Public Shared Function BytToHex(ByVal bytVal As Byte) As String
        Return Convert.ToString(bytVal, 16).ToUpper.PadLeft(2, "0"c)
    End Function
    ''' <summary>
    ''' Reverses a copy, so the caller's array is left untouched. ConstrainedCopy throws if
    ''' sourceIndex + length runs past the source.
    ''' </summary>
    Public Shared Function BytArrToHex(ByVal bytVal As Byte(), ByVal sourceIndex As Integer, ByVal length As Integer, Optional ByVal reverse As Boolean = False) As String
        Dim arrData(0 To length - 1) As Byte
        Array.ConstrainedCopy(bytVal, sourceIndex, arrData, 0, length)
        If reverse Then Array.Reverse(arrData)

        Dim strHex As String = ""
        For Each bytItem As Byte In arrData
            strHex &= Func.BytToHex(bytItem)
        Next

        Return strHex
    End Function
    ''' <summary>
    ''' Whole-array version; the reversal also works on a copy.
    ''' </summary>
    Public Shared Function BytArrToHex(ByVal bytVal As Byte(), Optional ByVal reverse As Boolean = False) As String
        Dim arrData(0 To bytVal.Length - 1) As Byte
        Array.ConstrainedCopy(bytVal, 0, arrData, 0, bytVal.Length)
        If reverse Then Array.Reverse(arrData)

        Dim strHex As String = ""
        For Each bytItem As Byte In arrData
            strHex &= Func.BytToHex(bytItem)
        Next

        Return strHex
    End Function

    ''' <summary>
    ''' The reversal does not depend on the host, so on a little-endian host the first byte is the
    ''' most significant: {&amp;H12, &amp;H34} gives &amp;H1234. This mirrors GetBytes(UShort).
    ''' </summary>
    Public Shared Function ToUInt16(ByVal value As Byte(), ByVal startIndex As Integer) As UShort
        Dim arrData(0 To 1) As Byte
        Array.ConstrainedCopy(value, startIndex, arrData, 0, 2)
        Array.Reverse(arrData)
        Return BitConverter.ToUInt16(arrData, 0)
    End Function

    ''' <summary>
    ''' Reads at most count bytes and stops at the first zero byte inside that window. Example:
    ''' bytes "AB", 0, "C" with count 4 give "AB". A zero at index gives "". ASCII decoding turns
    ''' bytes above 127 into "?".
    ''' </summary>
    Public Shared Function ToStr(ByVal bytes() As Byte, ByVal index As Integer, ByVal count As Integer) As String
        Dim chrNull As Byte = &H0
        Dim strVal As String = ""
        Dim idx As Integer = Array.IndexOf(bytes, chrNull, index, count)
        If idx = -1 Then
            strVal = Encoding.ASCII.GetString(bytes, index, count)
        Else
            Dim length As Integer = idx - index
            If length = 0 Then
                strVal = ""
            Else
                strVal = Encoding.ASCII.GetString(bytes, index, length)
            End If
        End If
        Return strVal
    End Function

    ''' <summary>
    ''' Returns Nothing unless there are exactly four dot-separated parts, each an integer from 0 to
    ''' 255. Integer.TryParse also accepts surrounding spaces and a sign, so " +1" passes.
    ''' </summary>
    Public Shared Function GetBytesIP(ByVal IP As String) As Byte()
        Dim strArr() As String = IP.Split("."c)

        If strArr.Length <> 4 Then Return Nothing

        Dim bytResult(0 To strArr.Length - 1) As Byte

        Dim count As Integer = 0
        For Each str As String In strArr
            Dim val As Integer
            If Integer.TryParse(str, val) Then
                If val >= 0 And val <= 255 Then
                    bytResult(count) = CByte(val)
                    count += 1
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Next
        Return bytResult
    End Function

    ''' <summary>
    ''' Fills a zeroed buffer of numOfStr bytes with the ASCII text; the unused tail stays zero.
    ''' Encoding.GetBytes throws if the text needs more than numOfStr bytes.
    ''' </summary>
    Public Shared Function GetBytes(ByVal strIn As String, ByVal numOfStr As Integer) As Byte()
        Dim byteArr(0 To numOfStr - 1) As Byte
        System.Text.Encoding.ASCII.GetBytes(strIn, 0, strIn.Length, byteArr, 0)
        Return byteArr
    End Function

    ''' <summary>
    ''' Host byte order, with no reversal, as with the Char overload.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As Boolean) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
    Public Shared Function GetBytes(ByVal value As Char) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
    ''' <summary>
    ''' This and the following numeric overloads reverse BitConverter's bytes whatever the host
    ''' order. On a little-endian host, 258 gives {1, 2}, most significant first.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As Short) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    Public Shared Function GetBytes(ByVal value As Integer) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    Public Shared Function GetBytes(ByVal value As Long) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    Public Shared Function GetBytes(ByVal value As UShort) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    Public Shared Function GetBytes(ByVal value As UInteger) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    Public Shared Function GetBytes(ByVal value As ULong) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    ''' <summary>
    ''' Floats are reversed the same way. On a little-endian host, 1.0 gives {&amp;H3F, &amp;H80, 0,
    ''' 0}.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As Single) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function
    Public Shared Function GetBytes(ByVal value As Double) As Byte()
        Dim byteArr() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(byteArr)
        Return byteArr
    End Function

    ''' <summary>
    ''' Inverse of GetBytes(UInteger): four bytes are reversed and then read by BitConverter.
    ''' </summary>
    Public Shared Function ToUInt32(ByVal value As Byte(), ByVal startIndex As Integer) As UInteger
        Dim arrData(0 To 3) As Byte
        Array.ConstrainedCopy(value, startIndex, arrData, 0, 4)
        Array.Reverse(arrData)
        Return BitConverter.ToUInt32(arrData, 0)
    End Function
    ''' <summary>
    ''' Inverse of GetBytes(ULong), over eight bytes.
    ''' </summary>
    Public Shared Function ToUInt64(ByVal value As Byte(), ByVal startIndex As Integer) As ULong
        Dim arrData(0 To 7) As Byte
        Array.ConstrainedCopy(value, startIndex, arrData, 0, 8)
        Array.Reverse(arrData)
        Return BitConverter.ToUInt64(arrData, 0)
    End Function
    Public Shared Function BolToHex(ByVal bolVal As Boolean) As String
        If bolVal Then
            Return "01"
        Else
            Return "00"
        End If
    End Function
    ''' <summary>
    ''' Same as BytToHex, but the pad width is chosen by the caller.
    ''' </summary>
    Public Shared Function BytToHex(ByVal bytVal As Byte, ByVal numOfHex As Integer) As String
        Return Convert.ToString(bytVal, 16).ToUpper.PadLeft(numOfHex, "0"c)
    End Function

#End Region

#Region "Hex to String"
    ''' <summary>
    ''' Treats each digit pair as a character code and stops at the first 00. Example: "414200"
    ''' gives "AB". The loop steps two characters, so the input should have an even length.
    ''' </summary>
    Public Shared Function HexToStr(ByVal strIn As String) As String
        Dim asciiCode As UShort
        Dim i As Integer
        Dim StrTemp As String = ""
        For i = 0 To strIn.Length - 1 Step 2
            asciiCode = Convert.ToUInt16(strIn.Substring(i, 2), 16)
            If asciiCode = 0 Then
                Exit For
            End If
            StrTemp &= Char.ConvertFromUtf32(asciiCode)
        Next
        Return StrTemp
    End Function

    ''' <summary>
    ''' Works on the byte slice and stops at the first 00. Chr maps codes above 127 through the
    ''' current ANSI code page.
    ''' </summary>
    Public Shared Function HexSubStr(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As String
        Dim asciiCode As UInteger
        Dim i As Integer
        Dim StrTemp As String = ""
        strIn = strIn.Substring(start * 2, length * 2)
        For i = 0 To strIn.Length - 1 Step 2
            asciiCode = CUInt(Val("&H" & strIn.Substring(i, 2)))
            If asciiCode = 0 Then
                Exit For
            End If
            StrTemp &= Chr(CInt(asciiCode))
        Next
        Return StrTemp
    End Function

    ''' <summary>
    ''' Truncates the text to numOfStr characters and right-pads with "0" digits, so the tail
    ''' becomes zero bytes. Example: "AB" with 4 gives "41420000". A character whose Asc value
    ''' exceeds 255 makes CByte throw.
    ''' </summary>
    Friend Shared Function StrToHex(ByVal strIn As String, ByVal numOfStr As Integer) As String
        Dim strTemp As String = ""
        Dim lenTemp As Integer = strIn.Length
        If lenTemp > numOfStr Then
            lenTemp = numOfStr
        End If
        For i As Integer = 0 To lenTemp - 1
            strTemp &= BytToHex(CByte(Asc(strIn.Substring(i, 1))))
        Next
        strTemp = strTemp.PadRight(numOfStr * 2, "0"c)
        Return strTemp
    End Function

#End Region

#Region "Sub Single"

    ''' <summary>
    ''' Byte-offset slicing shared by the Single readers; it is only reachable as Func.Split.
    ''' </summary>
    Public Shared Function Split(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As String
        Return hexValue.Substring(Start * 2, Length * 2)
    End Function

    ''' <summary>
    ''' Delegates to HexToSng, which reads the digits most significant byte first.
    ''' </summary>
    Public Shared Function HexSubSng(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Single
        Return HexToSng(Func.Split(hexValue, Start, Length))
    End Function

    ''' <summary>
    ''' Needs at least four bytes; they are reversed when the requested order differs from the host
    ''' order.
    ''' </summary>
    Public Shared Function HexSubSng(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer, ByVal endian As DATA_ENDIAN) As Single
        Dim arr() As Byte = HexToBytArr(Func.Split(hexValue, Start, Length))
        If Not Func.Get_Os_Endian = endian Then Array.Reverse(arr)
        Return BitConverter.ToSingle(arr, 0)
    End Function

    ''' <summary>
    ''' arr holds three bytes (hour, minute, second), so Length must not exceed 3. A shorter slice
    ''' leaves the rest at zero. Example: "0A1E05" gives 10:30:05. TimeSpan accepts hours above 23
    ''' and rolls them into days.
    ''' </summary>
    Public Shared Function HexSubTimeSpanHMS(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As TimeSpan
        Dim sub_str As String = hexValue.Substring(Start * 2, Length * 2)

        Dim arr(2) As Byte
        Dim i, j As Integer

        i = 0
        j = 0
        For i = 0 To sub_str.Length - 1 Step 2
            arr(j) = Byte.Parse(sub_str(i) & sub_str(i + 1), Globalization.NumberStyles.HexNumber)
            j += 1
        Next

        Return New TimeSpan(CInt(arr(0)), CInt(arr(1)), CInt(arr(2)))
    End Function

    ''' <summary>
    ''' Adds the parsed time to minDate, so the date part comes from minDate.
    ''' </summary>
    Public Shared Function HexSubTimeSpanHMSToDate(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer, ByVal minDate As Date) As Date
        Return minDate + HexSubTimeSpanHMS(hexValue, Start, Length)
    End Function

    ''' <summary>
    ''' Two bytes, hour then minute; seconds are zero. Example: "0A1E" gives 10:30.
    ''' </summary>
    Public Shared Function HexSubTimeSpanHM(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As TimeSpan
        Dim sub_str As String = hexValue.Substring(Start * 2, Length * 2)

        Dim arr(1) As Byte
        Dim i, j As Integer

        i = 0
        j = 0
        For i = 0 To sub_str.Length - 1 Step 2
            arr(j) = Byte.Parse(sub_str(i) & sub_str(i + 1), Globalization.NumberStyles.HexNumber)
            j += 1
        Next

        Return New TimeSpan(CInt(arr(0)), CInt(arr(1)), 0)
    End Function

    Public Shared Function HexSubTimeSpanHMToDate(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer, ByVal minDate As Date) As Date
        Return minDate + HexSubTimeSpanHM(hexValue, Start, Length)
    End Function

    ''' <summary>
    ''' Reads the 11-byte layout that DateTimeToStr writes for DateTime: second, minute, hour and
    ''' day at bytes 0 to 3; month at bytes 7-8 and year at 9-10, each most significant byte first.
    ''' Bytes 4 to 6 (weekday, day of year) are not used. The in-place reversal lets BitConverter
    ''' read those pairs on a little-endian host. Example: year digits "07E8" become bytes E8 07,
    ''' giving 2024.
    ''' </summary>
    Public Shared Function HexSubDate(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Date
        Dim sub_str As String = hexValue.Substring(Start * 2, Length * 2)

        Dim arr(10) As Byte
        Dim i, j As Integer

        i = 0
        j = 0
        For i = 0 To sub_str.Length - 1 Step 2
            arr(j) = Byte.Parse(sub_str(i) & sub_str(i + 1), Globalization.NumberStyles.HexNumber)
            j += 1
        Next

        Array.Reverse(arr, 7, 2)
        Array.Reverse(arr, 9, 2)

        Return New Date(CInt(BitConverter.ToUInt16(arr, 9)), CInt(BitConverter.ToUInt16(arr, 7)), CInt(arr(3)), CInt(arr(2)), CInt(arr(1)), CInt(arr(0)))
    End Function
    ''' <summary>
    ''' Three bytes: day, month, then the year minus 2000. Example: "0F0818" gives 15 Aug 2024. This
    ''' mirrors DateTimeToStr with Date_.
    ''' </summary>
    Public Shared Function HexSubDateYMD(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Date
        Dim sub_str As String = hexValue.Substring(Start * 2, Length * 2)

        Dim arr(2) As Byte
        Dim i, j As Integer

        i = 0
        j = 0
        For i = 0 To sub_str.Length - 1 Step 2
            arr(j) = Byte.Parse(sub_str(i) & sub_str(i + 1), Globalization.NumberStyles.HexNumber)
            j += 1
        Next
        Return New Date(arr(2) + 2000, CInt(arr(1)), CInt(arr(0)))
    End Function

    ''' <summary>
    ''' Based on the current culture's calendar; any calendar other than Thai Buddhist is treated as
    ''' Christian.
    ''' </summary>
    Public Shared Function CalendaPC() As enmCalenda
        If (TypeOf DateTimeFormatInfo.CurrentInfo.Calendar Is GregorianCalendar) Then
            Return enmCalenda.Christian
        ElseIf (TypeOf DateTimeFormatInfo.CurrentInfo.Calendar Is ThaiBuddhistCalendar) Then
            Return enmCalenda.Buddhist
        Else
            Return enmCalenda.Christian
        End If
    End Function
    ''' <summary>
    ''' System on either side is first resolved to the machine's calendar. Only the
    ''' Christian/Buddhist pairs change the date, by 543 years. Example: 1 Jan 2024 Christian to
    ''' Buddhist gives 1 Jan 2567. Any other pair returns the input unchanged.
    ''' </summary>
    Public Shared Function ConvertCalenda(ByVal dtmInput As Date, Optional ByVal CalendaIn As enmCalenda = enmCalenda.Christian, Optional ByVal CalendaOut As enmCalenda = enmCalenda.System) As Date
        If CalendaOut = enmCalenda.System Then CalendaOut = CalendaPC()
        If CalendaIn = enmCalenda.System Then CalendaIn = CalendaPC()
        Select Case CalendaOut
            Case enmCalenda.Buddhist
                If CalendaIn = enmCalenda.Christian Then dtmInput = DateAdd(DateInterval.Year, 543, dtmInput)
            Case enmCalenda.Christian
                If CalendaIn = enmCalenda.Buddhist Then dtmInput = DateAdd(DateInterval.Year, -543, dtmInput)
            Case Else
        End Select
        Return dtmInput
    End Function
    ''' <summary>
    ''' Reverses on a little-endian host, so the text is read most significant byte first:
    ''' "3F800000" gives 1.0. Any failure, including too few bytes, is rethrown as a FormatException
    ''' that keeps the original as its inner exception.
    ''' </summary>
    Public Shared Function HexToSng(ByVal hexValue As String) As Single

        Dim floatValue As Single

        Try

            Dim byteArray As Byte() = Func.HexToBytArr(hexValue)

            If BitConverter.IsLittleEndian = True Then
                Array.Reverse(byteArray)
            End If

            floatValue = BitConverter.ToSingle(byteArray, 0)

        Catch ex As Exception

            Throw New FormatException("The supplied hex value is either empty or in an incorrect format. Use the following format: 00000000", ex)

        End Try

        Return floatValue

    End Function
    ''' <summary>
    ''' On a little-endian host, __B_ENDIAN reads "3F800000" as 1.0 and __L_ENDIAN reads "0000803F"
    ''' as 1.0.
    ''' </summary>
    Public Shared Function HexToSng(ByVal hexValue As String, ByVal endian As DATA_ENDIAN) As Single

        Dim floatValue As Single

        Try

            Dim byteArray As Byte() = Func.HexToBytArr(hexValue)

            If Not Func.Get_Os_Endian = endian Then
                Array.Reverse(byteArray)
            End If

            floatValue = BitConverter.ToSingle(byteArray, 0)

        Catch ex As Exception

            Throw New FormatException("The supplied hex value is either empty or in an incorrect format. Use the following format: 00000000", ex)

        End Try

        Return floatValue

    End Function

    ''' <summary>
    ''' Writes the highest index first. On a little-endian host, 1.0 gives "3F800000", which
    ''' HexToSng reads back.
    ''' </summary>
    Public Shared Function SngToHex(ByVal SngValue As Single) As String
        Dim arrByte() As Byte = Nothing
        Dim strByte As String = ""

        arrByte = BitConverter.GetBytes(SngValue)

        For i As Integer = arrByte.GetUpperBound(0) To 0 Step -1
            strByte &= Hex(arrByte(i)).PadLeft(2, "0"c)
        Next

        Return strByte
    End Function

    ''' <summary>
    ''' Writes the bytes in array order after any reversal, matching the HexToSng endian overload.
    ''' </summary>
    Public Shared Function SngToHex(ByVal SngValue As Single, ByVal endian As DATA_ENDIAN) As String
        Dim arrByte() As Byte = Nothing
        Dim strByte As String = String.Empty

        arrByte = BitConverter.GetBytes(SngValue)

        If Not Func.Get_Os_Endian = endian Then Array.Reverse(arrByte)

        For i As Integer = 0 To arrByte.Length - 1
            strByte &= Hex(arrByte(i)).PadLeft(2, "0"c)
        Next

        Return strByte
    End Function
    ''' <summary>
    ''' Convert.ToSingle parses with the current culture, so the decimal separator depends on the
    ''' machine's settings.
    ''' </summary>
    Public Shared Function StrSngToHex(ByVal strSng As String) As String
        Return SngToHex(Convert.ToSingle(strSng))
    End Function

#End Region

#Region "Utility"
#Region "Check Sum"
    ''' <summary>
    ''' Returns the two's complement of the byte sum, keeping only the low 8 bits. Odd-length input
    ''' gets a leading "0". Example: "0102" sums to 3; (Not 3) + 1 = -3, whose last eight binary
    ''' digits are 11111101, giving "FD". A zero sum gives "00".
    ''' </summary>
    Public Shared Function CheckSum(ByVal strInput As String) As String
        Dim temp As Integer = 0
        If strInput.Length Mod 2 = 1 Then
            strInput = "0" & strInput
        End If
        For i As Integer = 1 To strInput.Length / 2
            temp = Convert.ToInt32(strInput.Substring((i - 1) * 2, 2), 16) + temp
        Next
        Dim strTemp As String = Convert.ToString((Not temp) + 1, 2).PadLeft(8, "0"c)
        Return Convert.ToString(Hex(CInt(Convert.ToByte(strTemp.Substring(strTemp.Length - 8), 2)))).PadLeft(2, "0"c)

    End Function
#End Region
    ''' <summary>
    ''' The DateTime layout is 11 bytes (second, minute, hour, day, weekday, then day of year, month
    ''' and year as 4-digit fields) and is read back by HexSubDate. Time writes hour and minute,
    ''' plus seconds only when TmMode is "HMS". Date_ writes day, month and year minus 2000, so
    ''' CByte throws for years outside 2000 to 2255. Example Date_: 15 Aug 2024 gives "0F0818".
    ''' </summary>
    Public Shared Function DateTimeToStr(ByVal dtmInput As Date, ByVal FormatDateTime As enmFormatDateTime, Optional ByVal TmMode As String = "HMS") As String
        Dim strOutput As String = ""

        Select Case FormatDateTime
            Case enmFormatDateTime.DateTime
                strOutput = BytToHex(CByte(dtmInput.Second))
                strOutput &= BytToHex(CByte(dtmInput.Minute))
                strOutput &= BytToHex(CByte(dtmInput.Hour))
                strOutput &= BytToHex(CByte(dtmInput.Day))
                strOutput &= BytToHex(CByte(dtmInput.DayOfWeek))
                strOutput &= UShortToHex(CUShort(dtmInput.DayOfYear))
                strOutput &= UShortToHex(CUShort(dtmInput.Month))
                strOutput &= UShortToHex(CUShort(dtmInput.Year))
            Case enmFormatDateTime.Time
                strOutput = BytToHex(CByte(dtmInput.TimeOfDay.Hours))
                strOutput &= BytToHex(CByte(dtmInput.TimeOfDay.Minutes))
                If TmMode = "HMS" Then strOutput &= BytToHex(CByte(dtmInput.TimeOfDay.Seconds))
            Case enmFormatDateTime.Date_
                strOutput = BytToHex(CByte(dtmInput.Day))
                strOutput &= BytToHex(CByte(dtmInput.Month))
                strOutput &= BytToHex(CByte(dtmInput.Year - 2000))
        End Select
        Return strOutput
    End Function
#Region "Input String"
    ''' <summary>
    ''' Sums every byte pair, including the trailing checksum, and passes when the hex of the sum
    ''' ends in "00", that is, when the low byte is zero. Example: "0102FD" sums to &amp;H100,
    ''' giving True. count is an Object, so the addition is late-bound.
    ''' </summary>
    Public Shared Function TestCheckSum(ByVal strInput As String) As Boolean
        Dim temp As Integer
        Dim count As Object = 0
        If strInput.Length Mod 2 = 1 Then
            strInput = String.Concat("0", strInput)
        End If
        For i As Integer = 1 To strInput.Length / 2
            temp = Convert.ToInt32(strInput.Substring((i - 1) * 2, 2), 16)
            count += temp
        Next
        If count = 0 Then
            Return True
        End If
        If Convert.ToString(count, 16).EndsWith("00") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds chkSum to Size bytes starting at Offset and applies the same zero-low-byte test.
    ''' Example: bytes {1, 2} with chkSum &amp;HFD total &amp;H100, giving True.
    ''' </summary>
    Public Shared Function TestCheckSum(ByVal chkSum As Byte, ByVal arrBytData() As Byte, ByVal Offset As UInt16, ByVal Size As UInt16) As Boolean
        Dim total As Integer = 0
        Dim value As Byte = 0
        For i As UInt16 = Offset To (CUShort(Size + Offset) - 1US)
            value = arrBytData(i)
            total += value
        Next
        total += chkSum
        If total = 0 Then Return True
        If Convert.ToString(total, 16).PadRight(2, "0"c).EndsWith("00") Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

    ''' <summary>
    ''' Replaces each character from arrChrEnCode with "%" and two hex digits. The next search
    ''' starts three positions later, skipping the escape just inserted, so its "%" is not escaped
    ''' again. Example: "a b=c" gives "a%20b%3Dc".
    ''' </summary>
    Public Shared Function EnCodeStr(ByVal strIn As String) As String
        Dim index As Integer = 0
        index = strIn.IndexOfAny(Func.arrChrEnCode, index)
        If index <> -1 Then ReplaceEnCode(strIn, index)
        While (index <> -1)
            index = strIn.IndexOfAny(Func.arrChrEnCode, index + 3)
            If index <> -1 Then ReplaceEnCode(strIn, index)
        End While
        Return strIn
    End Function

    ''' <summary>
    ''' ByRef, so the caller's string is replaced by the rebuilt one.
    ''' </summary>
    Private Shared Sub ReplaceEnCode(ByRef strIn As String, ByVal index As Integer)
        Dim chrIn As Char = strIn(index)
        Dim strChr As String = "%" & Hex(Asc(chrIn)).PadLeft(2, "0"c)
        strIn = strIn.Remove(index, 1)
        strIn = strIn.Insert(index, strChr)
    End Sub

    ''' <summary>
    ''' Finds the first "%", then continues one position past each decoded character, searching for
    ''' any arrChrEnCode character. Every hit is decoded as a three-character escape. Example:
    ''' "a%20b" gives "a b".
    ''' </summary>
    Public Shared Function DeCodeStr(ByVal strIn As String) As String
        Dim index As Integer = 0
        index = strIn.IndexOf("%"c)
        If index <> -1 Then ReplaceDeCode(strIn, index)
        While (index <> -1)
            index = strIn.IndexOfAny(Func.arrChrEnCode, index + 1)
            If index <> -1 Then ReplaceDeCode(strIn, index)
        End While
        Return strIn
    End Function

    ''' <summary>
    ''' Throws if fewer than two characters follow index or they are not hex digits. The
    ''' three-character escape becomes one character.
    ''' </summary>
    Private Shared Sub ReplaceDeCode(ByRef strIn As String, ByVal index As Integer)
        Dim chrOut As Char = ControlChars.NullChar
        chrOut = Chr(Integer.Parse(strIn.Substring(index + 1, 2), Globalization.NumberStyles.HexNumber))
        strIn = strIn.Remove(index, 3)
        strIn = strIn.Insert(index, chrOut)
    End Sub

    ''' <summary>
    ''' Requires exactly four dot-separated parts, each from 0 to 255. The Try covers text that
    ''' IsNumeric accepts but Integer.Parse rejects, such as "1.5", which makes the result False.
    ''' </summary>
    Public Shared Function isIPAddress(ByVal AddressOrIP As String) As Boolean
        Dim IPaddress() As String = AddressOrIP.Split("."c)
        Dim isAddress As Boolean = True
        Dim val As Integer
        If IPaddress.Length <> 4 Then
            isAddress = False
        Else
            For Each strVal As String In IPaddress
                If IsNumeric(strVal) Then
                    Try
                        val = Integer.Parse(strVal)
                    Catch ex As Exception
                        isAddress = False
                        Exit For
                    End Try
                    If val <= 255 AndAlso val >= 0 Then
                    Else
                        isAddress = False
                        Exit For
                    End If
                Else
                    isAddress = False
                    Exit For
                End If
            Next
        End If
        Return isAddress
    End Function

    ''' <summary>
    ''' Returns True when any active UDP listener, on any local address, uses the given port. A
    ''' parse or query failure shows an error box and returns False.
    ''' </summary>
    Public Shared Function IsOpenUDPPort(ByVal PortNumber As String) As Boolean

        Try
            Dim intPortNumber As Integer = Int32.Parse(PortNumber)
            Dim ipGlobalProperties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()
            Dim UDPListeners() As IPEndPoint = ipGlobalProperties.GetActiveUdpListeners()

            For Each endPoint As IPEndPoint In UDPListeners
                If endPoint.Port = intPortNumber Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error! Function IsOpenUDPPort - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
#End Region

#Region "Extern Class & Enumerate"

    ''' <summary>
    ''' Compared with Get_Os_Endian to decide whether bytes need reversing.
    ''' </summary>
    Public Enum DATA_ENDIAN As Integer
        __L_ENDIAN = 0
        __B_ENDIAN = 1
    End Enum
    ''' <summary>
    ''' System is resolved through CalendaPC before any conversion.
    ''' </summary>
    Public Enum enmCalenda As Byte
        System = 0
        Buddhist = 1
        Christian = 2
    End Enum
    ''' <summary>
    ''' Selects the field layout that DateTimeToStr writes.
    ''' </summary>
    Public Enum enmFormatDateTime As Byte
        DateTime = 0
        Date_ = 1
        Time = 2
    End Enum
#End Region

End Class
