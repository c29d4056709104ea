' Converts a binary file to an Intel HEX text file. The file is read in chunks of at most 1024
' bytes, and each chunk becomes 16-byte data records whose 16-bit address is offset. Each time
' offset passes 65535, LiniarAddress moves up by 65536 and a new type-04 record is written. The
' output ends with the end-of-file record. GetChecksum appends the checksum to every record.
Imports System.IO
Imports System.Math
Public Class HexIt
    ''' <summary>
    ''' Declared for the native library but not called by the code shown.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("EzImage.dll", EntryPoint:="GenerateTwosComplementCheckusm", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function GenerateTwosComplementCheckusm(ByRef buffer As Byte, ByVal Len As UInt32) As Byte
    End Function
    Public Sub ProcessBinaryFileToHexFile(ByVal FileName As String, ByVal outputfile As String, ByVal LiniarAddress As UInt32, ByVal offset As UInt32)
        Dim ReadBuffer(1024) As Byte
        Dim Bytesread As Integer
        Dim NumberOfBytesRead As Integer = 0
        Dim Length As Integer
        Dim FileInfo As New FileInfo(FileName)
        Dim Reader As BinaryReader = New BinaryReader(File.OpenRead(FileName))
        Dim Writer As StreamWriter = Nothing
        Try
        ' An existing output file is replaced.
        If File.Exists(outputfile) Then
            File.Delete(outputfile)
        End If
        Dim SAddress As String
        Writer = File.CreateText(outputfile)
        SAddress = SetLinarAddress("Extended Liniar Address", LiniarAddress, offset)
        Writer.WriteLine(SAddress)

        Do
            ' Opens the next 64 KiB segment. For example, offset 65536 resets to 0, and
            ' LiniarAddress goes from 0 to 65536.
            If offset > UInt16.MaxValue Then
                LiniarAddress += (UInt16.MaxValue + 1)
                offset = 0
                SAddress = SetLinarAddress("Extended Liniar Address", LiniarAddress, offset)
                Writer.WriteLine(SAddress)
            End If

            'Bytes were read
            If (NumberOfBytesRead + 1024) < FileInfo.Length Then
                Length = 1024
            Else
                Length = FileInfo.Length - NumberOfBytesRead
            End If
            ' Stops a chunk at the segment boundary. For example, at offset 65000 a 1024-byte
            ' chunk is cut to 536 bytes, so offset reaches 65536 exactly.
            If offset + Length > UInt16.MaxValue + 1 Then
                Length = UInt16.MaxValue + 1 - offset
            End If
            Bytesread = Reader.Read(ReadBuffer, 0, Length)

            SAddress = ConvertBufferToHex(ReadBuffer, offset, Length, Writer)

            Application.DoEvents()

            offset = offset + Length
            NumberOfBytesRead += Length
            ' A short or empty final chunk ends the loop. If the file length is a multiple of
            ' 1024, one extra pass with Length 0 writes no data before the end record. An empty
            ' file gets only the type-04 record and the end record.
            If Length < 1024 AndAlso NumberOfBytesRead >= FileInfo.Length Then
                SAddress = ":00000001FF"
                Writer.WriteLine(SAddress)
                Exit Do
            End If
        Loop While 1
        Finally
            ' Writer is closed only if it was created. The reader was opened before the Try.
            If Writer IsNot Nothing Then Writer.Close()
            Reader.Close()
        End Try
    End Sub
    Private Function SetLinarAddress(ByVal type As String, ByVal LiniarAddrss As UInt32, ByVal offset As UInt32) As String
        SetLinarAddress = ""
        Dim lb As UInt32
        ' The result is written as the four data digits of the type-04 record.
        lb = LiniarAddrss / 65536
        Select Case type
            Case "Extended Liniar Address"
                ' The record is written as count 02, then offset as the address field, then type
                ' 04, then lb.
                SetLinarAddress = String.Format(":{0}{1}{2}{3}", "02", ConvertToString(offset), "04", ConvertToString(lb))
                SetLinarAddress = String.Format("{0}{1}", SetLinarAddress, GetChecksum(SetLinarAddress))
        End Select
    End Function
    Private Function ConvertBufferToHex(ByRef buffer() As Byte, ByVal offset As UInt32, ByVal size As Integer, ByVal writer As System.IO.StreamWriter) As String
        Dim i As Integer
        Dim j As Integer
        Dim b As Byte
        Dim record As Integer = 16
        ' Rounds up. For example, size 40 gives 3 records of 16, 16 and 8 bytes.
        Dim Records As Integer = (size + record - 1) \ record
        Dim count As Integer
        ConvertBufferToHex = ""

        For i = 0 To Records - 1
            count = Math.Min(record, size - i * record)
            ' The record is built as count, address and type 00, followed by the data bytes. The
            ' function returns the last record written.
            ConvertBufferToHex = String.Format("{0}{1}{2}{3}", ":", Format(count, "X2"), ConvertToString(offset), "00")
            For j = 0 To count - 1
                b = buffer(i * record + j)
                ConvertBufferToHex = ConvertBufferToHex & Format(b, "X2")
            Next
            ConvertBufferToHex = ConvertBufferToHex & GetChecksum(ConvertBufferToHex)
            writer.WriteLine(ConvertBufferToHex)
            offset = offset + record
        Next

    End Function
    Private Function ConvertToString(ByVal offset As UInt32) As String
        'this routine will convert an integer to a string 
        Return Format(offset, "X4")
    End Function
    Private Function GetChecksum(ByVal recored As String) As String
        Dim accmullator As UInt16 = 0
        ' Skips the leading colon and counts hex digit pairs. The digits must be uppercase, as
        ' Format "X2" and "X4" produce.
        Dim strLen As Integer = (recored.Length - 1) / 2
        Dim i As Integer
        Dim s As Short = 1
        Dim highByte As Byte
        Dim lowbyte As Byte
        For i = 0 To strLen - 1
            highByte = Asc(recored.Substring(s, 1))
            lowbyte = Asc(recored.Substring(s + 1, 1))
            ' Converts '0' to '9' to 0 to 9, and 'A' to 'F' to 10 to 15 after removing the
            ' 7-character gap.
            highByte = highByte - &H30
            lowbyte = lowbyte - &H30
            If highByte > 9 Then
                highByte = highByte - &H7
            End If
            If lowbyte > 9 Then
                lowbyte = lowbyte - &H7
            End If
            Dim num As Byte = (highByte * 16 + lowbyte)
            accmullator = accmullator + num
            s = s + 2
        Next

        ' Takes the two's complement of the sum and keeps the low byte. For example, ":00000001"
        ' sums to 1, and 0xFFFE + 1 masked to 0xFF gives "FF".
        accmullator = (Not accmullator) + 1
        accmullator = accmullator And &HFF
        GetChecksum = Format(accmullator, "X2")
    End Function

End Class
