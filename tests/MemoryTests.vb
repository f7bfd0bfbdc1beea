Imports Valvarix.Memory___
Imports Xunit

Public Class MemoryTests
    <Fact>
    Sub DefragSetsBothResidentSetLimits()
        Dim memory As New Memory()
        memory.Defrag(True)
        Assert.Matches("Max resident set +2048 +2048 ", IO.File.ReadAllText("/proc/self/limits"))
        memory.Defrag(False)
        Assert.Matches("Max resident set +1024 +1024 ", IO.File.ReadAllText("/proc/self/limits"))
    End Sub
End Class
