Imports System.IO
Imports MicroFour.StrataFrame.Data

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestDatabase

    ''' <summary>
    ''' Points the data layer at a folder of its own, so that the sample database is made anew from
    ''' its schema script (three customers, four orders).
    ''' </summary>
    Friend Sub UseNewDatabase()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        SqliteDataSource.DataFolder = folder
    End Sub

End Module
