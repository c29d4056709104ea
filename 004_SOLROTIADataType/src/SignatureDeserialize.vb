Partial Public Class Signature

    ''' <summary>
    ''' The reading half of the signature block: Deserialize is the inverse of Serialize, and
    ''' Platform_Independent_Flags tells whether the block read carries the header, the validity
    ''' flag and the checksum that Serialize writes.
    ''' </summary>
    Partial Public Structure EzBackupSignature

        Public Platform_Independent_Flags As PlatformIndependentFlags

        <Serializable()> Public Structure PlatformIndependentFlags
            Dim Header As Boolean
            Dim ValidityFlag As Boolean
            Dim Checksum As Boolean

            Public Function IsValid() As Boolean
                Return Header AndAlso ValidityFlag AndAlso Checksum
            End Function
        End Structure

        Private Function Deserialize(ByVal buffer As Byte()) As GlobalModeul.ReturnCodes
            If buffer.Length < SignatureBlock_Length Then
                Return GlobalModeul.ReturnCodes.FAILURE
            End If
            Try
                Dim sum As Integer
                For index1 As Integer = 0 To buffer.Length - 1
                    If index1 <> 508 AndAlso index1 <> 509 Then sum += CInt(buffer(index1))
                Next
                Platform_Independent_Flags.Header = buffer(0) = &H41 AndAlso buffer(1) = &H52 AndAlso buffer(2) = &H43 AndAlso buffer(3) = &H4F
                Platform_Independent_Flags.ValidityFlag = buffer(510) = &H5A AndAlso buffer(511) = &HA5
                Platform_Independent_Flags.Checksum = buffer(508) = ((sum >> 8) And &HFF) AndAlso buffer(509) = (sum And &HFF)
                m_IsValidSignature = Platform_Independent_Flags.IsValid()
                If Not m_IsValidSignature Then Return GlobalModeul.ReturnCodes.SUCCESS

                FormatVersion = (CInt(buffer(6)) << 8) Or buffer(7)
                ImageBackupType = CType(buffer(8), Enums.DedicationModes)
                Try
                    Initialization_Date = New Date(buffer(98) + 2000, buffer(97) + 1, buffer(96), buffer(101), buffer(100), buffer(99))
                Catch ex As ArgumentOutOfRangeException
                    Initialization_Date = Date.MinValue
                End Try
                m_ProductType = CType(buffer(206), DataTypes.EzBackupProductType)
                EzBackup_SerialNumber = GetStrFromAsciiBuffer(buffer, EzBackup_SerialNumber_StartIndex, EzBackup_SerialNumber_Length)
                HasValidLicense = buffer(196) <> 0
                CurrentLicenseFlag = CType(buffer(175), DataTypes.LicenseFlag)

                ContainsValidImage = GetBoolFlagFromAsciiBuffer(buffer, 102)
                BackupDrive_ModelNumber = GetStrFromAsciiBuffer(buffer, BackupDrive_ModelNumber_StartIndex, ModelNumber_Length)
                BackupDrive_SerialNumber = GetStrFromAsciiBuffer(buffer, BackupDrive_SerialNumber_StartIndex, SerialNumber_Length)
                User_Computer_ID = GetStrFromAsciiBuffer(buffer, User_Computer_ID_StartIndex, 32)
                BackupDrive_Capacity_MB = Sectors48(buffer, 56) \ 2048
                BackupDrive_InterfaceType = FillInMyBusType(buffer(62))

                SourceDrive_ModelNumber = GetStrFromAsciiBuffer(buffer, SourceDrive_ModelNumber_StartIndex, ModelNumber_Length)
                SourceDrive_Capacity_MB = Sectors48(buffer, 168) \ 2048
                SourceDrive_InterfaceType = FillInMyBusType(buffer(174))

                LastImage_BackupDate = GetDateTimeFromAsciiBuffer(buffer, 104)
                LastImage_BytesTransferred_MB = (CLng(buffer(197)) << 24) Or (CLng(buffer(198)) << 16) Or (CLng(buffer(199)) << 8) Or buffer(200)
                LastImage_TimeTaken_Mins = (CLng(buffer(201)) << 8) Or buffer(202)
                LastImage_RestoreDate_IsValid = GetBoolFlagFromAsciiBuffer(buffer, 464)
                If LastImage_RestoreDate_IsValid Then LastImage_RestoreDate = GetDateTimeFromAsciiBuffer(buffer, 466)
                LastRestorePointIndex = buffer(473)
                IncrementalRestorePending = GetBoolFlagFromAsciiBuffer(buffer, 474)

                ImagePhase = CType(buffer(84), ImageCopyPhase)
                ImageType = CType(buffer(85), ImageCopyType)
                ImageRequest = CType(buffer(86), ImageCopyDirection)
                IncrementalBackupSetting = CType(buffer(87), IncrementalBackupMode)
                KeyboardInteraction = CType(buffer(90), EzImageKeyboardInteraction)
                IncrementalBackupVolume_SerialNumber = LittleEndian32(buffer, 448)

                SourceDrive_ProductID = GetStrFromAsciiBuffer(buffer, 256, ModelNumber_Length)
                SourceDrive_VendorID = GetStrFromAsciiBuffer(buffer, 296, SerialNumber_Length)
                SourceDrive_SerialNumber = GetStrFromAsciiBuffer(buffer, 316, SerialNumber_Length)
                BackupDrive_ProductID = GetStrFromAsciiBuffer(buffer, 356, ModelNumber_Length)
                BackupDrive_VendorID = GetStrFromAsciiBuffer(buffer, 396, SerialNumber_Length)
                BackupDrive_SerialNumber = GetStrFromAsciiBuffer(buffer, 416, SerialNumber_Length)

                DiskIDIsValid = buffer(88) <> 0
                If DiskIDIsValid Then
                    SourceDrive_DiskID = LittleEndian32(buffer, 336)
                    BackupDrive_DiskID = LittleEndian32(buffer, 436)
                End If
            Catch ex As Exception
                WriteToLog("Error deserializing drive signature: " & ex.ToString & " at " & Now)
                Return GlobalModeul.ReturnCodes.FAILURE
            End Try
            Return GlobalModeul.ReturnCodes.SUCCESS
        End Function

        Private Shared Function Sectors48(ByVal buffer As Byte(), ByVal start As Integer) As Long
            Dim value As Long
            For i As Integer = start To start + 5
                value = (value << 8) Or buffer(i)
            Next
            Return value
        End Function

        Private Shared Function LittleEndian32(ByVal buffer As Byte(), ByVal start As Integer) As Integer
            Return BitConverter.ToInt32(buffer, start)
        End Function

    End Structure

End Class
