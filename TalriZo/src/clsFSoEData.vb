''' <summary>
''' Packs master and slave configuration records into fixed byte layouts and back, carried as
''' strings with one character per byte. Each record's ToRawData writes the fields little-endian
''' into RawData, stores the project name with each pair of characters swapped, and appends a CRC-16
''' over every byte except the last two; FromRawData reverses the layout. The Get...WriteData
''' methods serialize the current fields, the SetReadData... methods load a string into RawData and
''' then into the fields, and clc_crc recomputes the checksum from RawData so it can be compared
''' with the CRC field after a read.
''' </summary>
Public Class clsFSoEData
    Private Class myConfig_crc
        ''' <summary>
        ''' Computes a CRC-16 with polynomial 0x1021 and start value 0xFFFF, feeding each byte in
        ''' from the top bit, over every byte except the last two, which hold the checksum. For the
        ''' 416-byte master record X runs 0 to 413; for the 38-byte slave record it runs 0 to 35.
        ''' Shifting the UInt16 drops the bit moved out of the top, which keeps the value at 16
        ''' bits.
        ''' </summary>
        Public Function clc_Config_CRC(ByRef DataArray() As Byte) As UInt16
            Dim X As Integer
            Dim Y As Integer
            Dim crcHi As UInt16
            Dim SECrc As UInt16
            Dim Datalength As UInt16
            Datalength = DataArray.Length
            'Initialize CRC with (oxFFFF)
            crcHi = &HFFFF
            'Begin calculation CRC
            For X = 0 To Datalength - 3
                'Calculate shift Crc and shift by 8 bits left
                crcHi = crcHi Xor (CUShort(DataArray(X)) << 8)
                Y = 0
                ' Eight passes, Y from 0 to 7, one for each bit of the byte just mixed in.
                Do
                    'FCS MSB Test set = 1 (crehi and 32768) (&H8000)
                    If (crcHi And &H8000) <> 0 Then
                        'Result of test set =1 then CRCHL SHL 1 XOR FCS_Poli
                        crcHi = (crcHi << 1) Xor &H1021
                    Else
                        'Result of test set =0 then CRCHL SHL 1
                        crcHi = crcHi << 1
                    End If
                    Y += 1
                Loop Until Y > 7
            Next
            ' Function return value is the configuration crc
            clc_Config_CRC = crcHi
        End Function
    End Class


    ''' <summary>
    ''' Master record of 416 bytes: 0-1 ConfigType, 2-3 OwnDeviceID, 4-7 ConfigID, 8-27 project
    ''' name, 28-29 nMaster_Inst, then 64 slave entries of 6 bytes from byte 30 (device ID 2 bytes,
    ''' profile type 4 bytes). The checksum is written to 414-415. ComState and Want2Write are not
    ''' packed.
    ''' </summary>
    Public Class myMasterConfig
        Public ComState As Integer
        Public Want2Write As Boolean
        Public ConfigType As UInt16
        Public OwnDeviceID As UInt16
        Public ConfigID As UInt32
        Public ProjectName As String
        Private Config_crc As New myConfig_crc
        Public nMaster_Inst As UInt16
        ''' <summary>
        ''' Holds 64 slots, but only the first nMaster_Inst keep their values through ToRawData; the
        ''' rest are zeroed.
        ''' </summary>
        Public SlaveIdent(63) As mySlaveIdent
        Public CRC As UInt16


        ''' <summary>
        ''' Rewritten by ToRawData and filled by SetReadData2MasterConfig.
        ''' </summary>
        Public RawData(415) As Byte

        Public Function clc_crc() As UInt16
            Dim nIdx As Integer
            Dim crcsum As UInt16 = 0

            ' The checksum bytes 414 and 415 fall outside the CRC range, so after
            ' SetReadData2MasterConfig this result can be compared with CRC to check the received
            ' bytes.
            crcsum = Config_crc.clc_Config_CRC(RawData)
            clc_crc = crcsum
        End Function


        'This Constructor is the init and set all values to its default values
        Public Sub New()
            Me.Want2Write = False
            ComState = eComState.none

            ConfigType = 0

            OwnDeviceID = 0

            ConfigID = 0

            ProjectName = "No Project"

            nMaster_Inst = 0

            For Idx = 0 To SlaveIdent.Length - 1
                SlaveIdent(Idx) = New mySlaveIdent
            Next
            CRC = 0

            ' Runs last because it reads all 64 SlaveIdent entries, which must exist by now; it
            ' leaves RawData and CRC matching the defaults and pads ProjectName to 20 characters.
            ToRawData()
        End Sub

        Private Function ToRawData() As Boolean
            Dim nIdx As Integer
            Dim ConfigID_CPY As UInt32
            Dim ProjectNameIdx As UInt16
            For Idx = 0 To RawData.Length - 1
                RawData(Idx) = &H0
            Next
            'Add Parameter config type to first 2 byte 
            RawData(0) = ConfigType Mod 256
            RawData(1) = ConfigType \ 256
            'Add Parameter Own Divece ID to next 2 bytes
            RawData(2) = OwnDeviceID Mod 256
            RawData(3) = OwnDeviceID \ 256
            'Add Parameter Config ID 4 bytes
            ConfigID_CPY = ConfigID
            ' ConfigID 0x01020304 is stored in bytes 4 to 7 as 04 03 02 01.
            RawData(4) = ConfigID_CPY Mod 256
            RawData(5) = (ConfigID_CPY \ 256) Mod 256
            ConfigID_CPY = ConfigID_CPY >> 16
            RawData(6) = ConfigID_CPY Mod 256
            RawData(7) = (ConfigID_CPY \ 256) Mod 256
            ' The padded name is written back into the ProjectName field itself. Only the first 20
            ' characters of a longer name are packed.
            If ProjectName.Length < 20 Then
                'Filling blanks after Project Name
                Dim ProjectNameOrgLen As Integer
                ProjectNameOrgLen = ProjectName.Length
                For nIdx = ProjectNameOrgLen To 19
                    ProjectName &= " "
                Next
            End If
            'Adding the Project Name
            For nIdx = 0 To 9
                ' Characters are stored swapped in pairs: character 0 goes to byte 9 and character
                ' 1 to byte 8, so "AB" becomes byte 8 = 'B', byte 9 = 'A'. A character code above
                ' 255 does not fit a Byte, and the assignment raises an overflow error under the
                ' default overflow checks.
                ProjectNameIdx = AscW(ProjectName(nIdx * 2))
                RawData(8 + nIdx * 2 + 1) = ProjectNameIdx
                ProjectNameIdx = AscW(ProjectName(nIdx * 2 + 1))
                RawData(8 + nIdx * 2) = ProjectNameIdx
            Next
            'Adding number of Master Instances
            RawData(28) = nMaster_Inst Mod 256
            RawData(29) = nMaster_Inst \ 256

            ' Slots are cleared in the objects themselves. With nMaster_Inst 3, slots 3 to 63
            ' become 0 and only slots 0 to 2 keep their values; a count of 64 or more clears
            ' nothing.
            For nIdx = nMaster_Inst To 63
                SlaveIdent(nIdx).SlaveDeviceID = 0
                SlaveIdent(nIdx).ProfileType = 0
            Next
            For nIdx = 0 To 63
                ' Slot n occupies bytes 30+6n to 35+6n: the device ID as low then high byte, then
                ' the profile type as four little-endian bytes. Slot 63 ends at byte 413, just
                ' before the checksum.
                RawData(30 + nIdx * 6) = SlaveIdent(nIdx).SlaveDeviceID Mod 256
                RawData(31 + nIdx * 6) = SlaveIdent(nIdx).SlaveDeviceID \ 256
                ConfigID_CPY = SlaveIdent(nIdx).ProfileType
                RawData(32 + nIdx * 6) = ConfigID_CPY Mod 256
                RawData(33 + nIdx * 6) = (ConfigID_CPY \ 256) Mod 256
                ConfigID_CPY = ConfigID_CPY >> 16
                RawData(34 + nIdx * 6) = ConfigID_CPY Mod 256
                RawData(35 + nIdx * 6) = (ConfigID_CPY \ 256) Mod 256
            Next
            ' The CRC is taken after every field is written and before bytes 414 and 415 are set.
            CRC = Config_crc.clc_Config_CRC(RawData)
            RawData(414) = CRC Mod 256
            RawData(415) = CRC \ 256
            Return True
        End Function

        Private Function FromRawData() As Boolean
            Dim nIdx As Integer
            Dim ConfigID_CPY As UInt32
            Dim ProjectNameIdx As UInt16
            ' Reads the same little-endian layout. The stored checksum is only copied into CRC,
            ' not checked.
            ConfigType = (RawData(0) + 256 * RawData(1))
            OwnDeviceID = (RawData(2) + 256 * RawData(3))

            ' The high word is shifted left 16 and the low word is added, so bytes 04 03 02 01
            ' rebuild 0x01020304.
            ConfigID_CPY = (RawData(6) + 256 * RawData(7))
            ConfigID_CPY = ConfigID_CPY << 16
            ConfigID_CPY = ConfigID_CPY + (RawData(4) + 256 * RawData(5))
            ConfigID = ConfigID_CPY

            ProjectName = ""
            'Adding the Project Name
            For nIdx = 0 To 9
                ' Undoes the pair swap, so the name comes back as all 20 characters, trailing
                ' spaces included.
                ProjectName &= ChrW(RawData(8 + nIdx * 2 + 1))
                ProjectName &= ChrW(RawData(8 + nIdx * 2))
            Next

            nMaster_Inst = (RawData(28) + 256 * RawData(29))

            ' All 64 slots are read, whatever nMaster_Inst holds.
            For nIdx = 0 To 63
                SlaveIdent(nIdx).SlaveDeviceID = (RawData(30 + nIdx * 6) + 256 * RawData(31 + nIdx * 6))

                ConfigID_CPY = (RawData(34 + nIdx * 6) + 256 * RawData(35 + nIdx * 6))
                ConfigID_CPY = ConfigID_CPY << 16
                ConfigID_CPY = ConfigID_CPY + (RawData(32 + nIdx * 6) + 256 * RawData(33 + nIdx * 6))
                SlaveIdent(nIdx).ProfileType = ConfigID_CPY
            Next
            CRC = (RawData(414) + 256 * RawData(415))
            Return True
        End Function


        Public Function SetReadData2MasterConfig(ByVal Data As String) As Boolean
            Dim Param As UInt16
            Dim nIdx As Integer
            For nIdx = 0 To RawData.Length - 1
                ' Data needs at least 416 characters, or the index throws. Each character is
                ' turned into one byte through its character code.
                RawData(nIdx) = AscW(Data(nIdx))
            Next
            ' Every packed field is overwritten; ComState and Want2Write keep their values.
            FromRawData()
            Return True
        End Function

        Public Function GetMasterConfigWriteData() As String
            GetMasterConfigWriteData = ""
            ' Repacking first makes the string reflect the current fields. As side effects it pads
            ' ProjectName and zeroes unused slave slots.
            ToRawData()
            For nIdx = 0 To RawData.Length - 1
                ' Each byte is written as the one character whose code is the byte value.
                GetMasterConfigWriteData &= ChrW(RawData(nIdx))
            Next
        End Function
        Public Class mySlaveIdent
            Public SlaveDeviceID As UInt16
            Public ProfileType As UInt32

            Public Sub New()
                Me.SlaveDeviceID = 0
                Me.ProfileType = 0
            End Sub
        End Class

    End Class
    ''' <summary>
    ''' Bytes 0 to 27 use the master layout, followed by nSlave_Inst at 28-29, MasterDeviceID at
    ''' 30-31, ProfileType at 32-35 and the checksum at 36-37, 38 bytes in all.
    ''' </summary>
    Public Class mySlaveConfig
        Public ComState As Integer
        Public Want2Write As Boolean
        Public ConfigType As UInt16
        Public OwnDeviceID As UInt16
        Public ConfigID As UInt32
        Public ProjectName As String
        Public nSlave_Inst As UInt16
        Public MasterDeviceID As UInt16
        Public ProfileType As UInt32
        Public CRC As UInt16

        Public RawData(37) As Byte
        Private Config_crc As New myConfig_crc

        Public Function clc_crc() As UInt16
            Dim nIdx As Integer
            Dim crcsum As UInt16 = 0

            crcsum = Config_crc.clc_Config_CRC(RawData)
            clc_crc = crcsum
        End Function

        Private Function ToRawData() As Boolean
            Dim nIdx As Integer
            Dim ConfigID_CPY As UInt32
            Dim ProjectNameIdx As UInt16
            For Idx = 0 To RawData.Length - 1
                RawData(Idx) = &H0
            Next
            'Add Parameter config type to first 2 byte 
            RawData(0) = ConfigType Mod 256
            RawData(1) = ConfigType \ 256
            'Add Parameter Own Divece ID to next 2 bytes
            RawData(2) = OwnDeviceID Mod 256
            RawData(3) = OwnDeviceID \ 256
            'Add Parameter Config ID 4 bytes
            ConfigID_CPY = ConfigID
            RawData(4) = ConfigID_CPY Mod 256
            RawData(5) = (ConfigID_CPY \ 256) Mod 256
            ConfigID_CPY = ConfigID_CPY >> 16
            RawData(6) = ConfigID_CPY Mod 256
            RawData(7) = (ConfigID_CPY \ 256) Mod 256
            ' Uses the same padding and pair swap as the master record, and again writes the
            ' padded name back into ProjectName.
            If ProjectName.Length < 20 Then
                'Filling blanks after Project Name
                Dim ProjectNameOrgLen As Integer
                ProjectNameOrgLen = ProjectName.Length
                For nIdx = ProjectNameOrgLen To 19
                    ProjectName &= " "
                Next
            End If
            'Adding the Project Name
            For nIdx = 0 To 9
                ProjectNameIdx = AscW(ProjectName(nIdx * 2))
                RawData(8 + nIdx * 2 + 1) = ProjectNameIdx
                ProjectNameIdx = AscW(ProjectName(nIdx * 2 + 1))
                RawData(8 + nIdx * 2) = ProjectNameIdx
            Next
            RawData(28) = nSlave_Inst Mod 256
            RawData(29) = nSlave_Inst \ 256

            RawData(30) = MasterDeviceID Mod 256
            RawData(31) = MasterDeviceID \ 256


            ConfigID_CPY = ProfileType
            RawData(32) = ConfigID_CPY Mod 256
            RawData(33) = (ConfigID_CPY \ 256) Mod 256
            ConfigID_CPY = ConfigID_CPY >> 16
            RawData(34) = ConfigID_CPY Mod 256
            RawData(35) = (ConfigID_CPY \ 256) Mod 256


            ' Covers bytes 0 to 35 only, so the checksum slot at 36-37 is excluded.
            CRC = Config_crc.clc_Config_CRC(RawData)
            RawData(36) = CRC Mod 256
            RawData(37) = CRC \ 256
            Return True
        End Function

        Private Function FromRawData() As Boolean
            Dim nIdx As Integer
            Dim ConfigID_CPY As UInt32
            Dim ProjectNameIdx As UInt16
            ConfigType = (RawData(0) + 256 * RawData(1))
            OwnDeviceID = (RawData(2) + 256 * RawData(3))

            ConfigID_CPY = (RawData(6) + 256 * RawData(7))
            ConfigID_CPY = ConfigID_CPY << 16
            ConfigID_CPY = ConfigID_CPY + (RawData(4) + 256 * RawData(5))
            ConfigID = ConfigID_CPY

            ProjectName = ""
            'Adding the Project Name
            For nIdx = 0 To 9
                ProjectName &= ChrW(RawData(8 + nIdx * 2 + 1))
                ProjectName &= ChrW(RawData(8 + nIdx * 2))
            Next

            MasterDeviceID = RawData(30) + 256 * RawData(31)

            ConfigID_CPY = (RawData(34) + 256 * RawData(35))
            ConfigID_CPY = ConfigID_CPY << 16
            ConfigID_CPY = ConfigID_CPY + (RawData(32) + 256 * RawData(33))
            ProfileType = ConfigID_CPY

            nSlave_Inst = (RawData(28) + 256 * RawData(29))
            CRC = (RawData(36) + 256 * RawData(37))
            Return True
        End Function
        Public Function GetSlaveConfigWriteData() As String
            GetSlaveConfigWriteData = ""
            ToRawData()
            For nIdx = 0 To RawData.Length - 1
                GetSlaveConfigWriteData &= ChrW(RawData(nIdx))
            Next

        End Function
        Public Function SetReadData2SlaveConfig(ByVal Data As String) As Boolean
            Dim Param As UInt16
            Dim nIdx As Integer
            For nIdx = 0 To RawData.Length - 1
                ' Data needs at least 38 characters, each with a code from 0 to 255, because each
                ' becomes one byte.
                RawData(nIdx) = AscW(Data(nIdx))
            Next
            FromRawData()
            Return True
        End Function


        'This Constructor is the init and set all values to its default values
        Public Sub New()
            Me.Want2Write = False
            ComState = eComState.none

            ConfigType = 0

            OwnDeviceID = 0

            ConfigID = 0

            ' The default is 11 characters long, so ToRawData pads it with 9 spaces.
            ProjectName = "No Project "

            nSlave_Inst = 0

            MasterDeviceID = 0

            ProfileType = 0
            CRC = 0

            ToRawData()
        End Sub
    End Class

    ''' <summary>
    ''' Tracks a read or write exchange. Both constructors start it at none, and nothing else shown
    ''' assigns it.
    ''' </summary>
    Public Enum eComState
        none = 0
        reading = 1
        reading_ready = 2
        writing = 3
        writing_ready = 4
    End Enum
End Class
