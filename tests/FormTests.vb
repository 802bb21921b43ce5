' The form's jobs, run as a user runs them, with the stand-in mount and camera. No test closes the
' form or clicks Finalizar, since both end the process: each hides its form when done.
Public Class FormTests

    <Fact>
    Public Sub StartWithoutIniAsksForTheDriverAndWritesTheDefault()
        ' Ini Nothing deletes the INI and writes none, so Show starts with no saved driver.
        Dim F = NewForm(Nothing)
        ' The exact one-item list also proves that Show opened no other message box.
        Assert.Equal({"ERROR: Debe configurar el driver del telescopio"}, Dismissing(AddressOf F.Show))
        Assert.Same(Find(Of TabPage)(F, "Configuracion"), Find(Of TabControl)(F, "Pestañas").SelectedTab)
        ' The result is what WriteValue builds from no file: the section line, then the key with
        ' an empty value.
        Assert.Equal({"[Driver]", "Telescopio="}, IO.File.ReadAllLines(IniPath))
        F.Hide()
    End Sub

    <Fact>
    Public Sub SelectorPutsTheChoosersPickInTheDriverBox()
        Dim F = NewForm(Nothing)
        ' The missing-driver error is cleared first, so that the Selector click opens the chooser.
        Dismissing(AddressOf F.Show)
        Dim Listed As New List(Of Object)
        ' Answering hands over the chooser dialog, the only visible form that is not Occult_Shot.
        ' Choose builds it with a single ListBox.
        Answering(Sub(Chooser)
                      Dim Drivers = CType(Chooser.Controls.OfType(Of ListBox).Single(), ListBox)
                      Listed.AddRange(Drivers.Items.Cast(Of Object))
                      ' Selecting Mount and clicking OK, the accept button, makes Choose return
                      ' the selected item.
                      Drivers.SelectedItem = Mount
                      Chooser.AcceptButton.PerformClick()
                  End Sub, AddressOf Find(Of Button)(F, "Selector").PerformClick)
        Assert.Equal({Mount}, Listed)
        Assert.Equal(Mount, Find(Of TextBox)(F, "Driver").Text)
        F.Hide()
    End Sub

    <Fact>
    Public Sub StartWithSavedIniLoadsTheSettingsAndConnects()
        ' This INI holds Camara=1, Tiempo=7, BN=3 and Filtro=4.
        Dim F = NewForm(Saved(1, 7, 3, 4))
        F.Show()
        Assert.Equal(1, Find(Of ComboBox)(F, "Imager").SelectedIndex)
        Assert.Equal(7D, Find(Of NumericUpDown)(F, "Exposicion").Value)
        ' BN=3 shows at index 2, so the binning list starts at BN 1, while Camara and Filtro map
        ' straight to their indexes.
        Assert.Equal(2, Find(Of ComboBox)(F, "Binning").SelectedIndex)
        Assert.Equal(4, Find(Of ComboBox)(F, "Filtro").SelectedIndex)
        Assert.Equal(Mount, Find(Of TextBox)(F, "Driver").Text)
        Assert.True(Find(Of Button)(F, "Foto").Enabled And Find(Of Button)(F, "Programar").Enabled)
        ' bxRA filling in shows the mount connected and the position being read.
        Assert.True(WaitFor(Function() Find(Of TextBox)(F, "bxRA").Text <> ""))
        F.Hide()
    End Sub

    <Fact>
    Public Sub TimerShowsTheMountsPositionAndTheClock()
        Dim F = NewForm(Saved(0, 1, 1, 0), "6.75", "-12.5")
        F.Show()
        Assert.True(WaitFor(Function() Find(Of TextBox)(F, "bxRA").Text <> ""))
        ' 6.75 h is 6 h plus 0.75 × 60 = 45 min, with no seconds left.
        Assert.Equal("06h 45' 00""", Find(Of TextBox)(F, "bxRA").Text)
        Assert.Equal("-12° 30' 00""", Find(Of TextBox)(F, "bxDEC").Text)
        Dim Shown = Date.Parse(Find(Of TextBox)(F, "bxDia").Text & " " & Find(Of TextBox)(F, "bxHora").Text)
        ' The date and time boxes are parsed with the current culture, and must be between 0 and 3
        ' seconds behind local now.
        Assert.InRange((Date.Now - Shown).TotalSeconds, 0, 3)
        F.Hide()
    End Sub

    <Fact>
    Public Sub DeclinationShowsItsSignBeforeTheZeros()
        ' -0.5 keeps its minus sign although its degrees are 00. For 41.27, 0.27 × 60 = 16.2 gives
        ' 16', and 0.2 × 60 gives 12". Positive degrees are padded to three digits, as if the
        ' sign's place were a zero.
        For Each Shown In {(DEC:="-5.5", Text:="-05° 30' 00"""), (DEC:="-0.5", Text:="-00° 30' 00"""), (DEC:="41.27", Text:="041° 16' 12""")}
            Dim F = NewForm(Saved(0, 1, 1, 0), DEC:=Shown.DEC)
            F.Show()
            Assert.True(WaitFor(Function() Find(Of TextBox)(F, "bxDEC").Text <> ""))
            Assert.Equal(Shown.Text, Find(Of TextBox)(F, "bxDEC").Text)
            F.Hide()
        Next
    End Sub

    <Fact>
    Public Sub GrabarSavesTheSettingsReconnectsAndShowsFotos()
        Dim F = NewForm(Saved(0, 1, 1, 0))
        F.Show()
        Find(Of TabControl)(F, "Pestañas").SelectedTab = Find(Of TabPage)(F, "Configuracion")
        Find(Of ComboBox)(F, "Imager").SelectedIndex = 1
        Find(Of NumericUpDown)(F, "Exposicion").Value = 9
        Find(Of ComboBox)(F, "Binning").SelectedIndex = 3
        Find(Of ComboBox)(F, "Filtro").SelectedIndex = 5
        Find(Of Button)(F, "Grabar").PerformClick()
        ' Binning index 3 is saved as BN=4. The keys keep Saved's order because WriteValue
        ' replaces existing lines where they stand.
        Assert.Equal({"[Driver]", "Telescopio=" & Mount, "[Imagen]", "Camara=1", "Tiempo=9", "BN=4", "Filtro=5"}, IO.File.ReadAllLines(IniPath))
        Assert.Same(Find(Of TabPage)(F, "Fotos"), Find(Of TabControl)(F, "Pestañas").SelectedTab)
        Assert.True(Find(Of Button)(F, "Foto").Enabled And Find(Of Button)(F, "Programar").Enabled)
        ' After bxRA is cleared, it fills in again only if the reconnected mount is still read.
        Find(Of TextBox)(F, "bxRA").Clear()
        Assert.True(WaitFor(Function() Find(Of TextBox)(F, "bxRA").Text <> ""))
        F.Hide()
    End Sub

    <Fact>
    Public Sub GrabarWithoutDriverWritesNothing()
        Dim F = NewForm(Nothing)
        Dismissing(AddressOf F.Show)
        Assert.Equal({"ERROR: Debe seleccionar telescopio"}, Dismissing(AddressOf Find(Of Button)(F, "Grabar").PerformClick))
        ' The INI is left exactly as Show wrote it.
        Assert.Equal({"[Driver]", "Telescopio="}, IO.File.ReadAllLines(IniPath))
        F.Hide()
    End Sub

    <Fact>
    Public Sub FotoStopsTrackingAndSavesTheChosenCamerasImage()
        ' Main camera at 2x2 with filter 3, then the guider at 3x3.
        For Each Setting In {(Camara:=0, BN:=2, Width:="160", Height:="120"), (Camara:=1, BN:=3, Width:="106", Height:="80")}
            ' Each run uses a 1-second exposure and filter 3, and starts RA at 6.75 hours.
            Dim F = NewForm(Saved(Setting.Camara, 1, Setting.BN, 3), "6.75")
            F.Show()
            Dim RA = Find(Of TextBox)(F, "bxRA")
            ' RA must show its starting value before the click, so that any later change comes
            ' from Foto.
            Assert.True(WaitFor(Function() RA.Text = "06h 45' 00"""))
            Dim Before = Date.Now
            Find(Of Button)(F, "Foto").PerformClick()
            Dim Image = Assert.Single(Shots())
            ' The fixed-width yyyyMMdd-HHmmss name sorts like time, so the range allows the start
            ' to fall in the next second.
            Assert.InRange(IO.Path.GetFileName(Image), Name(Before), Name(Before.AddSeconds(1)))
            Dim Cards = Header(Image)
            ' The 320 × 240 sensor divided by the binning gives 160 × 120 at 2x2. At 3x3, integer
            ' division gives 320 \ 3 = 106 and 240 \ 3 = 80.
            Assert.Equal({"1", Setting.Width, Setting.Height, CStr(Setting.BN), CStr(Setting.BN)},
                         {Cards("EXPTIME"), Cards("NAXIS1"), Cards("NAXIS2"), Cards("XBINNING"), Cards("YBINNING")})
            Assert.Equal(Setting.Camara = 0, Cards.ContainsKey("FILTER") AndAlso Cards("FILTER") = "3")
            ' The sky turned while tracking was stopped, and stands still once it is restarted.
            Assert.True(WaitFor(Function() RA.Text <> "06h 45' 00"""))
            Dim After = RA.Text
            ' The test pumps messages for 1.5 s, and RA must not move while tracking.
            WaitFor(Function() False, 1.5)
            Assert.Equal(After, RA.Text)
            F.Hide()
        Next
    End Sub

    <Fact>
    Public Sub FotoWarnsWhenTheMountCannotStopAndReportsAFailedSave()
        Dim F = NewForm(Saved(0, 1, 1, 0), CanSetTracking:="false")
        F.Show()
        ' The exact list shows a warning for the stop and one for the restart, with no error.
        Assert.Equal({"WARNING: La montura no permite parar los motores. Párelos manualmente.",
                      "WARNING: La montura no permite arrancar los motores. Arránquelos manualmente."},
                     Dismissing(AddressOf Find(Of Button)(F, "Foto").PerformClick))
        Assert.Single(Shots())
        ' Folders in the way of the next seconds' names make the save fail.
        Dim Blocked = Enumerable.Range(0, 3).Select(Function(i) Folder & "/" & Name(Date.Now.AddSeconds(i))).ToList()
        ' Three folders cover the start second and the two after it. Whichever second the image is
        ' named for, its path is a folder, so writing it fails.
        Blocked.ForEach(AddressOf IO.Directory.CreateDirectory)
        Dim Messages = Dismissing(AddressOf Find(Of Button)(F, "Foto").PerformClick)
        ' The folders are removed before the asserts, so a failed assert does not leave them
        ' behind.
        Blocked.ForEach(Sub(D) IO.Directory.Delete(D))
        ' The error comes between the two tracking warnings.
        Assert.Equal(3, Messages.Count)
        Assert.StartsWith("ERROR: No se ha podido hacer o guardar la imagen: ", Messages(1))
        Assert.Single(Shots())
        F.Hide()
    End Sub

    <Fact>
    Public Sub CancelarAbortsTheExposureAndKeepsTheShorterImage()
        ' A 30-second exposure leaves time to abort.
        Dim F = NewForm(Saved(0, 30, 1, 0))
        F.Show()
        ' A Windows Forms timer ticks on the UI thread. This one can fire only if Foto's handler
        ' pumps messages while it waits.
        Using Clock As New Timer With {.Interval = 1000}
            AddHandler Clock.Tick, Sub()
                                       Clock.Stop()
                                       Find(Of Button)(F, "Cancelar").PerformClick()
                                   End Sub
            Clock.Start()
            Find(Of Button)(F, "Foto").PerformClick()
        End Using
        ' AbortExposure cuts Seconds to the time elapsed, about 1 s, and the range allows for a
        ' late tick.
        Assert.InRange(CDbl(Header(Assert.Single(Shots()))("EXPTIME")), 0.9, 5)
        F.Hide()
    End Sub

    <Fact>
    Public Sub ProgShootsAtTheScheduledSecondAndASecondClickCancels()
        Dim F = NewForm(Saved(0, 1, 1, 0))
        F.Show()
        Dim Prog = Find(Of Button)(F, "Programar")
        Schedule(F, Date.Now.AddSeconds(2))
        Prog.PerformClick()
        ' The second click disarms the schedule, so nothing is shot by 1.5 s past the set second.
        Prog.PerformClick()
        WaitFor(Function() False, 3.5)
        Assert.Empty(Shots())

        Dim Time = Schedule(F, Date.Now.AddSeconds(2))
        Prog.PerformClick()
        ' Foto stays disabled while a shot is armed, and is enabled again after it.
        Assert.False(Find(Of Button)(F, "Foto").Enabled)
        Assert.True(WaitFor(Function() Shots().Length > 0 AndAlso Find(Of Button)(F, "Foto").Enabled, 6))
        Assert.InRange(IO.Path.GetFileName(Assert.Single(Shots())), Name(Time), Name(Time.AddSeconds(1)))
        F.Hide()
    End Sub

    <Fact>
    Public Sub ProgShootsOnTheTickAfterASkippedSecond()
        Dim F = NewForm(Saved(0, 1, 1, 0))
        F.Show()
        Dim Time = Schedule(F, Date.Now.AddSeconds(2))
        Find(Of Button)(F, "Programar").PerformClick()
        ' No tick runs while the thread sleeps through the scheduled second.
        Threading.Thread.Sleep(Time.AddSeconds(1.1) - Date.Now)
        Assert.True(WaitFor(Function() Shots().Length > 0 AndAlso Find(Of Button)(F, "Foto").Enabled, 4))
        Assert.Single(Shots())
        F.Hide()
    End Sub

    ' Sets Hora, Minuto and Segundo to the whole second of At, and returns that second.
    Private Function Schedule(ByVal F As Form, ByVal At As Date) As Date
        Find(Of NumericUpDown)(F, "udHora").Value = At.Hour
        Find(Of NumericUpDown)(F, "udMinuto").Value = At.Minute
        Find(Of NumericUpDown)(F, "udSegundo").Value = At.Second
        ' The fraction of a second is dropped, so 12:00:05.730 becomes 12:00:05. This matches what
        ' the three boxes can hold.
        Return At.Date.Add(New TimeSpan(At.Hour, At.Minute, At.Second))
    End Function

End Class
