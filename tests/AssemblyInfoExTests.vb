''' <summary>
''' xUnit builds a fresh instance for each Fact, so every test starts with an AssemblyInfoEx whose
''' Init has succeeded on the library's own DLL. Most Facts compare a property against reflection or
''' fixed text for that assembly.
''' </summary>
Public Class AssemblyInfoExTests
    Private ReadOnly Info As New IANetInfo.AssemblyInfoEx
    Private ReadOnly Dll As String = GetType(IANetInfo.AssemblyInfoEx).Assembly.Location

    Public Sub New()
        Assert.True(Info.Init(Dll))
    End Sub

    <Fact> Public Sub InitFailureKeepsEarlierAssembly()
        Assert.False(Info.Init("no-such.dll"))
        Assert.False(Info.Init(""))
        ' Both failed Init calls leave the state from the constructor's load in place.
        Assert.Equal("1.0.0.0", Info.Version)
    End Sub

    <Fact> Public Sub FullName()
        Assert.Equal("IANetInfo, Version=1.0.0.0, Culture=neutral, PublicKeyToken=null", Info.FullName)
    End Sub

    <Fact> Public Sub Version()
        Assert.Equal(Reflection.AssemblyName.GetAssemblyName(Dll).Version.ToString, Info.Version)
    End Sub

    <Fact> Public Sub CultureInfo()
        Assert.Equal("", Info.CultureInfo)
        ' A satellite resource assembly shows that CultureInfo follows the latest successful Init.
        Assert.True(Info.Init(IO.Path.Combine(AppContext.BaseDirectory, "fr", "IANetInfo.Tests.resources.dll")))
        Assert.Equal("fr", Info.CultureInfo)
    End Sub

    <Fact> Public Sub GetRefs()
        Dim Names = GetType(IANetInfo.AssemblyInfoEx).Assembly.GetReferencedAssemblies.Select(Function(A) A.FullName & vbCrLf)
        ' Every reference, including the last, ends with CRLF.
        Assert.Equal(String.Concat(Names), Info.GetRefs)
    End Sub

    <Fact> Public Sub Modules()
        Assert.Equal("IANetInfo.dll" & vbCrLf, Info.Modules)
    End Sub
End Class
