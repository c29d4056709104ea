' Plain data record for one volume move request: single-byte fields, a 64-bit NewLBALocation and a
' device path string, with no behavior.
Namespace Utilities
Public Class MoveVolumeOperation
    Public Volume As Byte
    Public Device As Byte
    Public Partition As Byte
    Public CommandCode As Byte
    Public SubCommandCode As Byte
    Public Application As Byte
    Public Position As Byte
    Public Direction As Byte
    Public NewLBALocation As ULong
    Public DevicePath As String


End Class
End Namespace
