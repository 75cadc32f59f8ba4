''' <summary>
''' Runs the wrapper under mono, checks that it prints "/package" plus the temp installer path, and
''' compares that file byte-for-byte with the source installer.
''' </summary>
<TestClass>
Public Class ProgramTest
    <TestMethod>
    Public Sub WritesInstallerAndHandsItToMsiexec()
        Dim path = IO.Path.GetTempPath() + "micstream-setup.msi"
        ' Deleting first means a file left by an earlier run cannot pass the byte comparison.
        IO.File.Delete(path)
        Dim p = Process.Start(New ProcessStartInfo("mono", "micstreammsiwrapper.exe") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Assert.AreEqual("/package " + path, p.StandardOutput.ReadToEnd().Trim())
        CollectionAssert.AreEqual(IO.File.ReadAllBytes("../../../../src/micstream-setup.msi"), IO.File.ReadAllBytes(path))
    End Sub
End Class
