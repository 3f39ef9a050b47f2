Imports Bentley.MstnPlatformNET

Module Tests
    Sub Main()
        ' Runs the add-in in the assembly that holds FrmPlaceNotes, then sends reload, then
        ' unload.
        AddIn.Load(GetType(BriteZa.FrmPlaceNotes).Assembly.Location, "reload", "unload")
        Dim open = Windows.Forms.Application.OpenForms.Count
        ' Exactly two forms must still be open after both key-ins.
        If open <> 2 Then Throw New Exception(open & " windows open, 2 expected")
        Console.WriteLine("1 passed, 0 failed")
    End Sub
End Module
