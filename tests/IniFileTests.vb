''' <summary>
''' Runs IniFile against a fresh temporary path. ReadValue throws while the file, the section or the
''' key is missing. WriteValue then changes an existing key in its own line, and appends a new key
''' at the end of its section. A new section goes at the end of the file, followed by its key.
''' </summary>
Public Class IniFileTests

    <Fact>
    Public Sub ReadThrowsOnWhatIsMissingAndWriteChangesOneKeyOnly()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".ini")
        Dim Ini As New IniFile(Path)
        Assert.ThrowsAny(Of Exception)(Function() Ini.ReadValue("Imagen", "BN"))
        IO.File.WriteAllLines(Path, {"[Driver]", "Telescopio=ASCOM.StandIn.Telescope", "[Imagen]", "BN=2", "Tiempo=120"})
        Assert.ThrowsAny(Of Exception)(Function() Ini.ReadValue("Camara", "BN"))
        Assert.ThrowsAny(Of Exception)(Function() Ini.ReadValue("Driver", "BN"))
        Assert.Equal("2", Ini.ReadValue("Imagen", "BN"))

        Ini.WriteValue("Imagen", "BN", "3")
        Ini.WriteValue("Driver", "Montura", "1")
        Ini.WriteValue("Otra", "Filtro", "0")
        Assert.Equal({"[Driver]", "Telescopio=ASCOM.StandIn.Telescope", "Montura=1", "[Imagen]", "BN=3", "Tiempo=120", "[Otra]", "Filtro=0"},
                     IO.File.ReadAllLines(Path))
    End Sub

End Class
