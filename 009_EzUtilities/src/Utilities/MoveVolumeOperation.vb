' Groups the values for one volume move as public fields, with no behavior or validation.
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

        ''' <summary>
        ''' Int64 allows block addresses beyond the 32-bit range.
        ''' </summary>
        Public NewLBALocation As Int64
    End Class
End Namespace
