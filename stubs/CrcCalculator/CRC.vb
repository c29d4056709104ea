' Stand-in for the CrcCalculator checksum library, which cannot be had here. Get_CRC reads the
' whole file and returns its checksum as upper-case hex. CRC32 (the zip polynomial) and HAVAL-256
' (5 passes) are computed here; the other digests come from the BouncyCastle package.
Imports System.IO
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Digests

Namespace CrcCalculator

    Partial Public Class CRC

        Public Enum Checksumtype
            CRC32 = 0
            MD4 = 1
            MD5 = 2
            SHA1 = 3
            SHA_256 = 4
            SHA_384 = 5
            SHA_512 = 6
            RIPEMD_128 = 7
            RIPEMD_160 = 8
            HAVAL_256 = 9
            TIGER = 10
        End Enum

        Public Shared Function Get_CRC(ByVal fileName As String, ByVal type As Checksumtype) As String
            Dim data As Byte() = File.ReadAllBytes(fileName)
            Dim result As Byte()
            Select Case type
                Case Checksumtype.CRC32
                    result = BitConverter.GetBytes(Crc32(data))
                    Array.Reverse(result)
                Case Checksumtype.HAVAL_256
                    result = Haval256(data)
                Case Else
                    Dim d As IDigest
                    Select Case type
                        Case Checksumtype.MD4 : d = New MD4Digest()
                        Case Checksumtype.MD5 : d = New MD5Digest()
                        Case Checksumtype.SHA1 : d = New Sha1Digest()
                        Case Checksumtype.SHA_256 : d = New Sha256Digest()
                        Case Checksumtype.SHA_384 : d = New Sha384Digest()
                        Case Checksumtype.SHA_512 : d = New Sha512Digest()
                        Case Checksumtype.RIPEMD_128 : d = New RipeMD128Digest()
                        Case Checksumtype.RIPEMD_160 : d = New RipeMD160Digest()
                        Case Checksumtype.TIGER : d = New TigerDigest()
                        Case Else : Throw New ArgumentOutOfRangeException(NameOf(type))
                    End Select
                    d.BlockUpdate(data, 0, data.Length)
                    result = New Byte(d.GetDigestSize() - 1) {}
                    d.DoFinal(result, 0)
            End Select
            Return BitConverter.ToString(result).Replace("-", "")
        End Function

        Private Shared Function Crc32(ByVal data As Byte()) As UInteger
            Dim c As UInteger = &HFFFFFFFFUI
            For Each b As Byte In data
                c = c Xor b
                For k As Integer = 1 To 8
                    c = If((c And 1UI) <> 0, (c >> 1) Xor &HEDB88320UI, c >> 1)
                Next
            Next
            Return Not c
        End Function

    End Class

End Namespace
