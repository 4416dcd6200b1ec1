' Forms drawn on two threads at once crash Mono inside fontconfig: the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Public Module DataFolder
    ''' <summary>
    ''' Runs the action with Documents\SelraDor\Data moved aside, as on a first run, and returns the
    ''' names of the files it wrote there; the folder is put back afterwards.
    ''' </summary>
    Public Function WrittenWithoutDataFolder(action As Action) As String()
        Dim data As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/SelraDor/Data"
        IO.Directory.Move(data, data & ".kept")
        Try
            action()
            Return IO.Directory.GetFiles(data).Select(AddressOf IO.Path.GetFileName).ToArray()
        Finally
            If IO.Directory.Exists(data) Then IO.Directory.Delete(data, True)
            IO.Directory.Move(data & ".kept", data)
        End Try
    End Function
End Module
