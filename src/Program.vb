Imports System.IO
Imports System.Diagnostics

Module Program

    Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String,
 ByVal nSize As Long) As Long
    Private sys32 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
    Sub Main()
        ' GetTempPath ends with a separator, so plain concatenation yields a valid path.
        Dim tempPath As String = Path.GetTempPath() + "micstream-setup.msi"
        Dim data As Byte() = My.Resources.Resource1.micstream_setup
        File.WriteAllBytes(tempPath, data)

        Dim p As New Process()
        p.StartInfo.FileName = sys32 + Path.DirectorySeparatorChar + "msiexec.exe"
        ' Quotes keep a temp path containing spaces as one argument.
        p.StartInfo.Arguments = "/package " + ControlChars.Quote + tempPath + ControlChars.Quote

        p.Start()
    End Sub

End Module
