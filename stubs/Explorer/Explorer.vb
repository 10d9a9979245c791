' Stand-in for Windows Explorer, a host program not to be had here. The main program's
' Help -> Create support file calls explorer.exe "/select,<file>" to show the zip it wrote; this
' console program, built as explorer.exe beside the program (Mono runs it from the working
' folder), lists that folder on its standard output with the selected file marked by "*".
' A plain folder as the argument is listed without a mark.

Imports System.IO

Module Program

    Sub Main(ByVal args() As String)
        ' A path with blanks arrives split into several arguments.
        Dim target As String = String.Join(" ", args).Trim().Trim(""""c).Replace("\"c, Path.DirectorySeparatorChar)
        Dim selected As String = ""
        If target.StartsWith("/select,", StringComparison.OrdinalIgnoreCase) Then
            selected = Path.GetFullPath(target.Substring(8).Trim(""""c))
            ' Mono hands the arguments over as a shell reads them: a "\" before the file name
            ' (folder & "\support.zip") is lost. The folder is the longest part that exists.
            For i As Integer = selected.Length - 1 To 1 Step -1
                If File.Exists(selected) Then Exit For
                If Directory.Exists(selected.Substring(0, i)) AndAlso File.Exists(Path.Combine(selected.Substring(0, i), selected.Substring(i))) Then
                    selected = Path.Combine(selected.Substring(0, i), selected.Substring(i))
                End If
            Next
            target = If(File.Exists(selected), Path.GetDirectoryName(selected), "")
        End If
        If target = "" OrElse Not Directory.Exists(target) Then
            Console.WriteLine("explorer: not found: " & String.Join(" ", args))
            Return
        End If
        Console.WriteLine("explorer: " & Path.GetFullPath(target))
        For Each d As String In Directory.GetDirectories(target).OrderBy(Function(n) n)
            Console.WriteLine("  " & Path.GetFileName(d) & Path.DirectorySeparatorChar)
        Next
        For Each f As String In Directory.GetFiles(target).OrderBy(Function(n) n)
            Console.WriteLine(If(Path.GetFullPath(f) = selected, "* ", "  ") & Path.GetFileName(f))
        Next
    End Sub

End Module
