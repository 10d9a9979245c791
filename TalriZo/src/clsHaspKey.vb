' Checks a HASP key through the HASP library in three ways. GetHaspAccess finds which listed
' feature can be logged in to, GetHaspUserID reads a user ID from the key's main memory file, and
' a challenge scheme tests that the key still works. For the challenge, InitCodes fills 16 rows of
' 16 random bytes in OrgCodes and stores each row encrypted by the key in CryptCodes.
' XCryptTraffic then picks a row, has the key decrypt its stored ciphertext and compares the
' result with the original; on a match it refills that row. InitCodes must run first so the
' checked rows hold encrypted data.
Imports Aladdin.HASP

Public Class clsHaspKey
    Private Const vendorCodeString As String = "YOUR_HASP_VENDOR_CODE"

    Private Generator As New Random

    Private Const NdxUserID As UInt32 = 1

    Public Const Feature_USER_ID As UInt32 = 1

    Public Const Feature_WH_HZB As UInt32 = 2

    Public Const Feature_WH_WERKSSERVICE As UInt32 = 3

    Public Const Feature_RALRAVIO_KUNDE As UInt32 = 10

    Public Const Feature_RENTAFEN As UInt32 = 11

    Public Const Feature_WS As UInt32 = 12

    Public Const Feature_RALRAVIO_SERVICE As UInt32 = 2

    Public Const Feature_RALRAVIO_DEVELOPEMENT As UInt32 = 3

    ''' <summary>
    ''' Features 2 and 3 each appear twice because the two RALRAVIO constants reuse those values.
    ''' Features(1) is feature 2, which encryption and the user ID read use.
    ''' </summary>
    Public Features() As Integer = New Integer() {
        Feature_USER_ID,
        Feature_WH_HZB,
        Feature_WH_WERKSSERVICE,
        Feature_RALRAVIO_KUNDE,
        Feature_RENTAFEN,
        Feature_WS,
        Feature_RALRAVIO_SERVICE,
        Feature_RALRAVIO_DEVELOPEMENT
    }

    ''' <summary>
    ''' The scope limits login to the license manager on the local host.
    ''' </summary>
    Public Const localScope = "<?xml version=""1.0"" encoding=""UTF-8"" ?> " & _
            "<haspscope>" & _
            "    <license_manager hostname =""localhost"" />" & _
            " </haspscope>"

    Public Shared ReadOnly Property Vendorcode As String
        Get
            Return vendorCodeString
        End Get
    End Property


    Private Const CodeAmount As Int16 = 15

    Private CodeDisplay(15) As String
    Private CryptDisplay(15) As String
    Private OrgCodes(15, 15) As Byte
    Private CryptCodes(15, 15) As Byte

    Private Function EncryptCode(ByVal iNdx As Integer) As Boolean
        EncryptCode = False

        ' Initial Haspstauts 
        Dim sntl As Hasp = New Hasp(HaspFeature.FromFeature(Features(1)))
        Dim sntlStatus As HaspStatus = sntl.Login(Vendorcode, localScope)

        If sntl Is Nothing Then
            Return EncryptCode
        End If
        If sntl.IsLoggedIn() = False Then
            Return EncryptCode
        End If
        Dim orgData() As Byte
        Dim cryptData() As Byte

        orgData = New Byte(15) {}
        Dim crCODE As Byte
        For indx = 0 To 15
            crCODE = OrgCodes(iNdx, indx)
            orgData(indx) = crCODE
        Next indx

        ' orgData is read back after the call as the encrypted row, so encryption works in place.
        sntl.Encrypt(orgData)

        For indx = 0 To 15
            CryptCodes(iNdx, indx) = orgData(indx)
        Next

        EncryptCode = True

    End Function

    Private Function DecryptCode(ByVal iNdx As Integer) As Boolean
        DecryptCode = False
        ' Initial Haspstauts 
        Dim sntl As Hasp = New Hasp(HaspFeature.FromFeature(Features(1)))

        If sntl Is Nothing Then
            Return DecryptCode
        End If
        Dim sntlStatus As HaspStatus = sntl.Login(Vendorcode, localScope)
        Dim orgData() As Byte
        Dim cryptData() As Byte
        Dim crCODE As Byte

        cryptData = New Byte(15) {}
        For indx = 0 To cryptData.Length - 1
            crCODE = CryptCodes(iNdx, indx)
            cryptData(indx) = crCODE
        Next

        sntl.Decrypt(cryptData)

        DecryptCode = True

        ' The check succeeds only if the key restored every byte of the original row; any
        ' difference gives False.
        For indx = 0 To cryptData.Length - 1
            If OrgCodes(iNdx, indx) <> cryptData(indx) Then
                DecryptCode = False
                Exit For
            End If
        Next

    End Function

    Private Function InitCode(ByVal iNdx As Integer) As Boolean

        For indx = 0 To 15
            ' Generator.Next(255) yields 0 to 254 for each byte.
            OrgCodes(iNdx, indx) = Generator.Next(255)
        Next indx

        EncryptCode(iNdx)

        InitCode = True


    End Function

    Public Function InitCodes() As Boolean
        'Initialize the Crypt Code Array

        For indx = 0 To 15
            InitCode(indx)
        Next indx

        InitCodes = True


    End Function

    Public Function XCryptTraffic() As Boolean

        XCryptTraffic = False ' No Crypt executed

        Dim iNdx As Integer

        iNdx = Generator.Next(15)

        If DecryptCode(iNdx) = True Then
            ' A row is refilled only after its check passed; a failed check leaves the row
            ' unchanged and returns False.
            XCryptTraffic = InitCode(iNdx)
        End If


    End Function
    Public Function GetHaspAccess(ByRef aFeature As Integer) As Boolean
        GetHaspAccess = False
        aFeature = 0
        ' Initial Haspstauts 
        For indx = 0 To Features.Length - 1

            Dim sntl As Hasp = New Hasp(HaspFeature.FromFeature(Features(indx)))

            Dim sntlStatus = sntl.Login(Vendorcode, localScope)

            ' Every feature is tried, and the last successful one in array order wins: if only
            ' features 1 and 10 log in, aFeature ends as 10 and the result is True.
            If sntlStatus = HaspStatus.StatusOk Then
                sntlStatus = sntl.Logout()
                aFeature = Features(indx)
                GetHaspAccess = True
            End If

            sntl.Dispose()
        Next
    End Function

    Public Function GetHaspUserID() As UInt16

        GetHaspUserID = 0

        Dim sntl As Hasp = New Hasp(HaspFeature.FromFeature(Features(1)))

        If sntl Is Nothing Then
            Return 0
        End If
        Dim sntlStatus As HaspStatus = sntl.Login(Vendorcode, localScope)

        If sntl.IsLoggedIn() = False Then
            Return 0
        End If

        Dim hf As HaspFile = sntl.GetFile(HaspFileId.Main)

        If hf.IsLoggedIn() = False Then
            Return 0
        End If

        ' Is generated with License manager!

        Dim size As Integer

        sntlStatus = hf.FileSize(size)

        If sntlStatus <> HaspStatus.StatusOk Then
            Return 0
        End If

        ' The buffer is sized from the file, and at least two bytes are needed for the ID read
        ' below.
        Dim buf(size - 1) As Byte

        sntlStatus = hf.Read(buf, 0, buf.Length)

        If sntlStatus <> HaspStatus.StatusOk Then
            Return 0
        End If

        ' The ID is little-endian: bytes 0x39 and 0x05 give 57 + 5 * 256 = 1337. Every failure
        ' path above returns 0 instead.
        GetHaspUserID = buf(0) + buf(1) * 256

    End Function

End Class
