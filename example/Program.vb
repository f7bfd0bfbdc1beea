Imports Valvarix.Memory___

Module Program
    Sub Main()
        Dim memory As New Memory()
        memory.Defrag(True)
        ' Printing the limits line after each Defrag call shows the resident set limit that call
        ' left in place.
        Console.WriteLine(ResidentSetLimit())
        memory.Defrag(False)
        Console.WriteLine(ResidentSetLimit())
    End Sub

    Function ResidentSetLimit() As String
        ' Reads the Linux per-process limits file; First throws if no line starts with "Max
        ' resident set".
        Return IO.File.ReadAllLines("/proc/self/limits").First(Function(line) line.StartsWith("Max resident set"))
    End Function
End Module
