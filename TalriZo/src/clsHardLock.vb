''' <summary>
''' Wraps the native HL_DLL.dll hard-lock functions; each Key_ method calls one of them, catches any
''' exception, shows it in a message box and falls back to a preset result such as -1. Key_FindLogin
''' first logs out, then tries HL_LogVar at offsets 0 to 7. At the first offset answering 0 it
''' records that offset as KeyType, reads the user key and access level while still logged in, and
''' logs out again. Key_Show_Version finds the DLL version by offering candidate strings to
''' HL_DLLVersion in turn.
''' </summary>
Public Class clsHardLock
    Public Declare Function HL_LogInKey Lib "HL_DLL.dll" () As Boolean
    Public Declare Function HL_LogVar Lib "HL_DLL.dll" (ByVal offset As UInt16) As UInt16
    Public Declare Function HL_Available Lib "HL_DLL.dll" () As Boolean

    Public Declare Function HL_AccessLevel Lib "HL_DLL.dll" () As UInt16
    Public Declare Function HL_ReadUserKey Lib "HL_DLL.dll" () As UInt16

    Public Declare Sub HL_LogOutKey Lib "HL_DLL.dll" ()
    Public Declare Function HL_DLLVersion Lib "HL_DLL.dll" (ByVal aStr As String) As Boolean




    Public Enum eDongle_type
        NONE = -1
        HW_OLD = 0
        PW = 1
        RENTAFEN = 2
        WS = 3
        THP = 4
        HW_NEW = 7
    End Enum

    Public Enum eDongle_access As Integer

        NONE = 0
        SUPER = 10
        DEVELOPE = 55

    End Enum


    Public Sub Key_Show_Version()
        Try
            Dim tmp As String = "unknown!"
            ' Candidates run from 2.7 down to 2.0, and the loop stops at the first one the DLL
            ' accepts.
            For idx = 0 To 7
                tmp = "2." & (7 - idx).ToString
                If (HL_DLLVersion(tmp)) Then Exit For
            Next
            MessageBox.Show("HL-Dll-Version: " & tmp)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub

    Public Function Key_Login() As Integer

        Key_Login = -1
        Try
            Key_Login = HL_LogInKey()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try

    End Function

    Public Function Key_FindLogin(ByRef KeyType As Integer, ByRef ID As UInt16, ByRef Access As Integer) As Boolean
        Dim nIdx As Integer
        Key_FindLogin = False
        Try
            Key_Logout()
            For nIdx = 0 To 7
                If HL_LogVar(nIdx) = 0 Then
                    KeyType = nIdx
                    ID = Key_ReadUserKey()
                    Access = Key_AccessLevel()
                    Key_FindLogin = True
                    Key_Logout()
                    Exit For
                End If
            Next nIdx
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
        ' Whenever no offset answered 0 or an exception was caught, the outputs are reset to
        ' KeyType -1, ID 0 and Access 0.
        If Key_FindLogin = False Then
            KeyType = -1
            ID = 0
            Access = 0
        End If
    End Function
    Public Function Key_LogVar(ByVal iOffset As UInt16) As Integer
        Key_LogVar = -1 ' LogVar Error
        Try
            'Login only occurs if Logout has been carried out before
            Key_LogVar = HL_LogVar(iOffset)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Function

    Public Function Key_Available() As Boolean
        Try
            ' If the call throws, the result stays at the Boolean default, False.
            Key_Available = HL_Available()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Function
    Public Function Key_AccessLevel() As Integer
        Key_AccessLevel = -1 ' Access Level Error
        Try
            Key_AccessLevel = HL_AccessLevel()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Function
    Public Function Key_ReadUserKey() As UInt16
        Dim nkey As Integer
        nkey = -1 ' ReadKey Error
        Try
            nkey = HL_ReadUserKey()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
        Key_ReadUserKey = nkey
    End Function
    Public Sub Key_Logout()

        Try
            HL_LogOutKey()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try

    End Sub

End Class
