' Part of the CrcCalculator stand-in: HAVAL-256 with 5 passes, which no served package offers.
' Its starting value and round constants are the hex digits of pi's fraction, worked out here.
Imports System.Numerics

Namespace CrcCalculator

    Partial Public Class CRC

        Private Shared ReadOnly HavalOrder As Byte()() = {
            New Byte() {5, 14, 26, 18, 11, 28, 7, 16, 0, 23, 20, 22, 1, 10, 4, 8, 30, 3, 21, 9, 17, 24, 29, 6, 19, 12, 15, 13, 2, 25, 31, 27},
            New Byte() {19, 9, 4, 20, 28, 17, 8, 22, 29, 14, 25, 12, 24, 30, 16, 26, 31, 15, 7, 3, 1, 0, 18, 27, 13, 6, 21, 10, 23, 11, 5, 2},
            New Byte() {24, 4, 0, 14, 2, 7, 28, 23, 26, 6, 30, 20, 18, 25, 19, 3, 22, 11, 31, 21, 8, 27, 12, 9, 1, 29, 5, 15, 17, 10, 16, 13},
            New Byte() {27, 3, 21, 26, 17, 11, 20, 29, 19, 0, 12, 7, 13, 8, 31, 10, 5, 9, 14, 30, 18, 6, 28, 24, 2, 23, 16, 22, 4, 1, 25, 15}}
        ' Which of the registers x0..x7 feed the inputs a6..a0 of each pass's function.
        Private Shared ReadOnly HavalPhi As Byte()() = {
            New Byte() {3, 4, 1, 0, 5, 2, 6}, New Byte() {6, 2, 1, 0, 3, 4, 5}, New Byte() {2, 6, 0, 4, 3, 1, 5},
            New Byte() {1, 5, 3, 2, 0, 4, 6}, New Byte() {2, 5, 0, 6, 4, 3, 1}}

        Private Shared Function Haval256(ByVal data As Byte()) As Byte()
            Dim pi As UInteger() = PiFractionWords(8 + 128)
            Dim h(7) As UInteger
            Array.Copy(pi, h, 8)
            ' Padding: a 1 bit, zeros up to 118 mod 128 bytes, version 1 / 5 passes / 256 bits, bit length.
            Dim padded As Integer = ((data.Length + 1 + 10 + 127) \ 128) * 128
            Dim m(padded - 1) As Byte
            Array.Copy(data, m, data.Length)
            m(data.Length) = 1
            m(padded - 10) = &H29
            m(padded - 9) = &H40
            BitConverter.GetBytes(CULng(data.Length) * 8UL).CopyTo(m, padded - 8)

            Dim w(31), t(7), x(7) As UInteger
            For blk As Integer = 0 To padded - 1 Step 128
                For i As Integer = 0 To 31
                    w(i) = BitConverter.ToUInt32(m, blk + 4 * i)
                Next
                Array.Copy(h, t, 8)
                For p As Integer = 0 To 4
                    For i As Integer = 0 To 31
                        For k As Integer = 0 To 7
                            x(k) = t((k - i) And 7)
                        Next
                        Dim ph As Byte() = HavalPhi(p)
                        Dim a6 = x(ph(0)), a5 = x(ph(1)), a4 = x(ph(2)), a3 = x(ph(3)), a2 = x(ph(4)), a1 = x(ph(5)), a0 = x(ph(6))
                        Dim f As UInteger
                        Select Case p
                            Case 0 : f = (a1 And (a0 Xor a4)) Xor (a2 And a5) Xor (a3 And a6) Xor a0
                            Case 1 : f = (a2 And ((a1 And Not a3) Xor (a4 And a5) Xor a6 Xor a0)) Xor (a4 And (a1 Xor a5)) Xor (a3 And a5) Xor a0
                            Case 2 : f = (a3 And ((a1 And a2) Xor a6 Xor a0)) Xor (a1 And a4) Xor (a2 And a5) Xor a0
                            Case 3 : f = (a4 And ((a5 And Not a2) Xor (a3 And Not a6) Xor a1 Xor a6 Xor a0)) Xor (a3 And ((a1 And a2) Xor a5 Xor a6)) Xor (a2 And a6) Xor a0
                            Case Else : f = (a0 And ((a1 And a2 And a3) Xor Not a5)) Xor (a1 And a4) Xor (a2 And a5) Xor (a3 And a6)
                        End Select
                        Dim word As ULong = If(p = 0, w(i), CULng(w(HavalOrder(p - 1)(i))) + pi(8 + 32 * (p - 1) + i))
                        t((7 - i) And 7) = CUInt((Ror(f, 7) + CULng(Ror(x(7), 11)) + word) And &HFFFFFFFFUL)
                    Next
                Next
                For k As Integer = 0 To 7
                    h(k) = CUInt((CULng(h(k)) + t(k)) And &HFFFFFFFFUL)
                Next
            Next
            Dim result(31) As Byte
            For k As Integer = 0 To 7
                BitConverter.GetBytes(h(k)).CopyTo(result, 4 * k)
            Next
            Return result
        End Function

        Private Shared Function Ror(ByVal v As UInteger, ByVal n As Integer) As UInteger
            Return (v >> n) Or (v << (32 - n))
        End Function

        ' The first count 32-bit words of pi's fraction, from pi = 16 atan(1/5) - 4 atan(1/239).
        Private Shared Function PiFractionWords(ByVal count As Integer) As UInteger()
            Dim bits As Integer = 32 * count + 64
            Dim one As BigInteger = BigInteger.One << bits
            Dim frac As BigInteger = 16 * ArcTanInverse(5, one) - 4 * ArcTanInverse(239, one) - 3 * one
            Dim words(count - 1) As UInteger
            For i As Integer = 0 To count - 1
                words(i) = CUInt((frac >> (bits - 32 * (i + 1))) And UInteger.MaxValue)
            Next
            Return words
        End Function

        Private Shared Function ArcTanInverse(ByVal x As Integer, ByVal one As BigInteger) As BigInteger
            Dim sum As BigInteger = 0, term As BigInteger = one / x, n As Integer = 1
            While Not term.IsZero
                sum += If(n Mod 4 = 1, term / n, -(term / n))
                term /= x * x
                n += 2
            End While
            Return sum
        End Function

    End Class

End Namespace
