Imports Valvarix.Memory___
Imports Xunit

Public Class MemoryTests
    <Fact>
    Sub DefragSetsBothResidentSetLimits()
        Dim memory As New Memory()
        memory.Defrag(True)
        ' Matches searches the whole file, and " +" absorbs the column padding, so both soft and
        ' hard limits must read 2097152.
        Assert.Matches("Max resident set +2097152 +2097152 ", IO.File.ReadAllText("/proc/self/limits"))
        memory.Defrag(False)
        ' Defrag(False) must then set both limits to 1048576.
        Assert.Matches("Max resident set +1048576 +1048576 ", IO.File.ReadAllText("/proc/self/limits"))
    End Sub
End Class
