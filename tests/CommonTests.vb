Imports System.IO
Imports Xunit

' The test class is also the object through which another AppDomain calls DG_GetTempPath.
Public Class CommonTests
    Inherits MarshalByRefObject

    Public Function TempPath() As String
        Return DG_GetTempPath()
    End Function

    <Fact>
    Public Sub DG_GetTempPath_IsEmptyWithoutBackslashElseCutsAtTheLast()
        Assert.Equal("", DG_GetTempPath())

        ' On Linux "C:\App\bin" is one folder name; My.Application.Info there falls back to the copied News.exe.
        Dim bin = Path.Combine(Path.GetTempPath(), "C:\App\bin")
        Directory.CreateDirectory(bin)
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(bin, Path.GetFileName(f)), True)
        Next
        Dim domain = AppDomain.CreateDomain("App", Nothing, New AppDomainSetup With {.ApplicationBase = bin})
        Try
            Dim other = CType(domain.CreateInstanceAndUnwrap(GetType(CommonTests).Assembly.FullName, GetType(CommonTests).FullName), CommonTests)
            Assert.Equal(Path.GetTempPath() & "C:\App\temp\", other.TempPath())
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub
End Class
