Public Class dd5_env

#Region "Methods"

    Public Function GetFactoryConfigRecord(ByRef buffer() As Byte, ByVal offset As UInt32, ByVal length As UInt32) As Boolean

        Dim dd5 As New DupliDisk5
        Dim res As Integer = dd5.SPIFunctions(DupliDisk5.DD5_SPIFunctions_Sub.ReadSegment, buffer(0), offset, length)
        ' The record counts as valid only when its first two bytes are 90 and 165, so the buffer
        ' must hold at least two bytes.
        If Not ((buffer(0) = 90) And (buffer(1) = 165)) Then
            Return False
        End If
        Return True

    End Function

    Public Function SaveFactoryConfigRecord(ByVal device As Integer, ByVal offset As Integer, ByVal length As Integer, ByRef buffer() As Byte) As Boolean

        Dim SegmentAddress As UInt32 = 0

        ' Write the first 1K (512 x 2) of flash configuration data
        Dim dd5 As New DupliDisk5
        Dim st As Integer
        ' Two 512-byte blocks go from buffer offsets 0 and 512 to flash addresses 0 and 512, so
        ' the buffer needs at least 1024 bytes.
        For q As Integer = 1 To 2
            st = dd5.FlashFunctions(DupliDisk5.DD5_FlashSupports_Sub.SaveConfigurationData, buffer((q - 1) * 512), SegmentAddress, CType(512, UInt32), DupliDisk5.FlashAreaType.Base_Flash_Area_Env, False)
            SegmentAddress += 512
        Next

        ' Get the offset to the Environment flags in the DupliDiskFlashInfo structure
        offset = DupliDisk5.GetDupliDiskFlashInfoMemberOffset(DupliDiskFlashInfoMembers.EnvironmentOffs)
        ' Finally, save the EnvFlags info
        st = dd5.FlashFunctions(DupliDisk5.DD5_FlashSupports_Sub.SaveConfigurationData, buffer(0), CType(offset, UInt32), CType(512, UInt32), DupliDisk5.FlashAreaType.Base_Flash_Area_Env, True)
        ' Any nonzero status from the last write returns True.
        Return CBool(st)

    End Function

    ''' <summary>
    ''' Change the Environment Key
    ''' </summary>
    Public Sub ModifyEnvWithNewValue(ByVal Envkey As String, ByVal envval As String)
        Dim EnvironmentInfo As New List(Of String)
        ReadEnvInformation(EnvironmentInfo)

        For Each s As String In EnvironmentInfo
            ' Contains matches the key text anywhere in an entry, and only the first matching
            ' entry is used. If no entry matches, nothing is added or saved.
            If s.Contains(Envkey) Then
                ' The value is compared and stored in lower case. The key is kept as passed.
                If s = String.Format("{0}={1}", Envkey, envval.ToLower) Then
                    Exit Sub
                Else
                    ' The Exit Sub right after changing the list stops the For Each before it
                    ' steps over the modified list.
                    EnvironmentInfo.Remove(s)
                    Dim newEnvval As String = String.Format("{0}={1}", Envkey, envval.ToLower)
                    EnvironmentInfo.Add(newEnvval)
                    SaveEnvInformation(EnvironmentInfo)
                    Exit Sub
                End If
            Else
                Continue For
            End If
        Next
    End Sub

    ''' <summary>
    ''' read saved DD5 Environment information in flash disk
    ''' </summary>
    ''' <param name="EnvironmentInfo"></param>
    Private Sub ReadEnvInformation(ByVal EnvironmentInfo As List(Of String))
        Dim returnLongVal As UInt32

        Dim dd5 As New DupliDisk5
        Dim st, q As Integer
        Dim SegmentAddress As UInt32 = &H80000UI    ' start of part 2 of flash memory
        ' Eight 512-byte reads fill bytes 0 to 4095.
        Dim buf(4096) As Byte
        Dim st_env As String = ""
        Dim idx As Integer = 0
        EnvironmentInfo.Clear()

        ' Read the Environment segment
        For q = 1 To 8
            st = dd5.SPIFunctions(DupliDisk5.DD5_SPIFunctions_Sub.ReadSegment, buf((q - 1) * 512), SegmentAddress, CType(0, UInt32))
            SegmentAddress += 512
        Next

        ' Get the Length of the Environment info
        returnLongVal = ConvertToLong(buf(0), buf(1), buf(2), buf(3))
        ' Copy the Environment info
        For m As Integer = 4 To buf.Length - 3
            st_env &= Convert.ToChar(buf(m))
            If buf(m + 1) = 0 Then
                EnvironmentInfo.Add(st_env)
                idx += st_env.Length + 1
                If buf(m + 2) = 0 Then Exit For

                'Following e.g : "ipbase=10:0:0:50"
                st_env = ""
                ' Steps past the terminating NUL.
                m += 1
            End If
        Next
    End Sub

    Private Sub SaveEnvInformation(ByVal EnvironmentInfo As List(Of String))
        Dim st, tmpsize, q, ebuf_idx, envcnt As Integer
        Dim dd5 As New DupliDisk5
        Dim SegmentAddress As UInt32 = &H80000UI     ' start of part 2 of flash memory
        Dim EnvStartAddress As UInt32 = SegmentAddress
        Dim buf(4095) As Byte

        For r As Integer = 0 To buf.Length - 1 : buf(r) = 0 : Next

        ' We need to format the Environment info as NULL terminated, after the 4-byte length that
        ' ReadEnvInformation skips
        ebuf_idx = 4 : envcnt = 0
        For Each s As String In EnvironmentInfo
            envcnt += 1
            Dim c As Char

            For msg_cnt As Integer = 0 To s.Length - 1
                c = Convert.ToChar(s.Substring(msg_cnt, 1))
                ' Convert.ToByte throws for characters above 255. More than 4092 bytes of entries
                ' overruns the buffer.
                buf(ebuf_idx) = Convert.ToByte(c)
                ebuf_idx += 1
            Next

            buf(ebuf_idx) = 0
            ebuf_idx += 1
        Next
        ' The length of the entries, low byte first as ConvertToLong reads it
        tmpsize = ebuf_idx - 4
        BitConverter.GetBytes(tmpsize).CopyTo(buf, 0)

        Dim toggle As Boolean = False
        ' Send the Environment information to DD5 memory
        For q = 1 To 8
            st = dd5.FlashFunctions(DupliDisk5.DD5_FlashSupports_Sub.SaveEnv, buf((q - 1) * 512), SegmentAddress, CType(512, UInt32), DupliDisk5.FlashAreaType.Base_Flash_Area_Env, False)
            SegmentAddress += 512
        Next

        ' Now update the Mgr with the correct length 
        st = dd5.FlashFunctions(DupliDisk5.DD5_FlashSupports_Sub.SaveEnv, buf(0), EnvStartAddress, CType(512, UInt32), DupliDisk5.FlashAreaType.Base_Flash_Area_Env, True)
    End Sub
#End Region

End Class
