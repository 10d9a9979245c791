' Stand-in for the HASP dongle API (Aladdin.HASP), which can't be had here: only the members
' clsHaspKey calls. No dongle and no licence manager exist, so every login fails with
' HaspNotFound and nothing is ever logged in; the licence check stays in force.

Public Enum HaspStatus
    StatusOk = 0
    HaspNotFound = 7
End Enum

Public Enum HaspFileId
    Main = &HFFF0
End Enum

Public Structure HaspFeature
    Public ReadOnly Feature As Integer

    Private Sub New(ByVal feature As Integer)
        Me.Feature = feature
    End Sub

    Public Shared Function FromFeature(ByVal feature As Integer) As HaspFeature
        Return New HaspFeature(feature)
    End Function
End Structure

Public Class Hasp
    Implements IDisposable

    Public Sub New(ByVal feature As HaspFeature)
    End Sub

    ''' <summary>No key is attached: the login always fails.</summary>
    Public Function Login(ByVal vendorCode As String, ByVal scope As String) As HaspStatus
        Return HaspStatus.HaspNotFound
    End Function

    Public Function Logout() As HaspStatus
        Return HaspStatus.HaspNotFound
    End Function

    Public Function IsLoggedIn() As Boolean
        Return False
    End Function

    ''' <summary>Without a login nothing is encrypted: the data stay as they are.</summary>
    Public Function Encrypt(ByVal data() As Byte) As HaspStatus
        Return HaspStatus.HaspNotFound
    End Function

    Public Function Decrypt(ByVal data() As Byte) As HaspStatus
        Return HaspStatus.HaspNotFound
    End Function

    Public Function GetFile(ByVal fileId As HaspFileId) As HaspFile
        Return New HaspFile()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class HaspFile
    Public Function IsLoggedIn() As Boolean
        Return False
    End Function

    Public Function FileSize(ByRef size As Integer) As HaspStatus
        size = 0
        Return HaspStatus.HaspNotFound
    End Function

    Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal length As Integer) As HaspStatus
        Return HaspStatus.HaspNotFound
    End Function
End Class
