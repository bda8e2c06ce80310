' Stand-in for MakeRwys.exe, the separate tool that reads a flight simulator's scenery files and
' writes R5.CSV, G5.CSV and F5.CSV into the simulator's folder. That tool can't be had here and is
' not rebuilt: this one reads no scenery, says what it is and where it ran, and leaves in place the
' R5, G5 and F5 files that the user put in that folder.
Module MakeRwys

    Function Main() As Integer
        Console.WriteLine("MakeRwys stand-in: no scenery read; R5.CSV, G5.CSV and F5.CSV are left as found in " & Environment.CurrentDirectory)
        Return 0
    End Function

End Module
