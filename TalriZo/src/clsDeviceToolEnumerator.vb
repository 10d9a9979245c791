' Loads each .dll found directly in a folder and collects one instance of every public,
' non-abstract type that implements iDeviceTool and reports the expected DLL type string with
' interface version 0.1. GetDeviceTools walks the files and passes each loaded assembly to
' ExamineAssembly, which appends accepted tools to the array it receives ByRef.
Imports System.Reflection

Public Class clsDeviceToolEnumerator
    Public Shared Function GetDeviceTools(ByVal path As String) As iDeviceTool()
        Dim appInterfaces(-1) As iDeviceTool
        For Each objFile As String In My.Computer.FileSystem.GetFiles(path, FileIO.SearchOption.SearchTopLevelOnly, "*.dll")
            Try
                Dim objdll = System.Reflection.Assembly.LoadFrom(objFile)
                ' Any failure loading or examining a file, including GetTypes throwing, skips that
                ' whole file and moves on to the next.
                ExamineAssembly(objdll, appInterfaces)
            Catch ex2 As Exception
                'Ignore this file
            End Try
        Next
        Return appInterfaces
    End Function
    Private Shared Sub ExamineAssembly(ByVal objdll As System.Reflection.Assembly, _
                                ByRef pluginList() As iDeviceTool)

        Dim asmType As Type
        Dim interfaceType As Type
        Dim asmTypes = objdll.GetTypes

    For Each asmType In asmTypes
        'If this is not a public type, we don't care
        If Not (asmType.IsPublic) Then
            Continue For
        End If
        'If the type is abstract, we don't care
        'about them because we can't create an
        'instance of an abstract class!
        If (asmType.Attributes And TypeAttributes.Abstract) = _
                                           TypeAttributes.Abstract _
        Then
            Continue For
        End If

        ' The interface is matched by name, so a type counts if it implements any interface named
        ' iDeviceTool.
        interfaceType = asmType.GetInterface("iDeviceTool")
        If Not (IsNothing(interfaceType)) Then
            Dim newPlugIn As iDeviceTool = _
                     objdll.CreateInstance(asmType.FullName)
            If newPlugIn.PrideToIdentification.DLLType = "Lantevex LorleZo Device Tool" And _
                newPlugIn.PrideToIdentification.InterfaceVersion = "0.1" Then
                ' The array grows by one slot per accepted tool, so an empty folder or no matches
                ' returns a zero-length array, not Nothing.
                ReDim Preserve pluginList(pluginList.Length)
                pluginList(pluginList.Length - 1) = newPlugIn
            End If
        End If
    Next

End Sub
End Class
