<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new working folder holding the shipped site.bin and SiteTree.dat, as the
''' program reads them from its working folder.
''' </summary>
Public Module TestData
    Public Function NewWorkFolder() As String
        Dim shipped As String = AppDomain.CurrentDomain.BaseDirectory
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bvtest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(shipped, "site.bin"), Path.Combine(folder, "site.bin"))
        File.Copy(Path.Combine(shipped, "SiteTree.dat"), Path.Combine(folder, "SiteTree.dat"))
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function
End Module
