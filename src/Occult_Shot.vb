' A Windows form connects a telescope mount, created from a stored driver ID, and a camera reached
' through the MaxIm.CCDCamera COM object. Its timer shows the mount's coordinates and the clock,
' and it takes one exposure on demand or at a chosen time of day. Load reads the driver and
' imaging settings from an INI file under the user's Documents folder, connects both devices and
' starts the timer, while the save button disconnects, writes the settings and reconnects. Every
' shot goes through Fotografia, which stops tracking, exposes on the main or guide camera, saves a
' FIT file and restarts tracking.
Imports System.Math
Public Class Occult_Shot

#Region "Variables"

    ''' <summary>
    ''' The same folder holds the INI file and the saved images, and Load creates it before anything
    ''' is read or written.
    ''' </summary>
    Private Path As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Occult_Shot"
    Private CfgFile As String = Path & "\Occult_Shot.ini"
    Private fso
    ''' <summary>
    ''' Programar_Click sets this flag and a second click clears it, as does the timer tick that
    ''' takes the shot. Hora_Programada holds only a time of day, compared with TimeOfDay.
    ''' </summary>
    Dim Programado As Boolean = False
    Dim Hora_Programada As Date

    ''' <summary>
    ''' These are late-bound COM objects; Interfaz is the driver ID handed to CreateObject, and
    ''' Conecta_devices and Desconecta_devices create and release the two devices.
    ''' </summary>
    Dim Camara
    Dim Telescopio
    Dim Interfaz

#End Region

#Region "Funciones generales"

    'Carga un valor numérico de la configuración
    Public Function config_valor(ByVal Tipo As String, ByVal Variable As String, ByVal Defecto As Single) As Single
        Dim Valor_config As Single
        Dim MyIniFile As New IniFile(CfgFile)

        ' When ReadValue or its conversion to Single throws, the default is written back to the
        ' file and returned, so a missing Tiempo value becomes 120 and is stored for the next
        ' start.
        Try
            Valor_config = MyIniFile.ReadValue(Tipo, Variable)
        Catch ex As Exception
            MyIniFile.WriteValue(Tipo, Variable, Defecto)
            Valor_config = Defecto
        End Try

        Return Valor_config
    End Function

    'Carga un string de la configuración
    Public Function config_string(ByVal Tipo As String, ByVal Variable As String, ByVal Defecto As String) As String
        Dim Valor_config As String
        Dim MyIniFile As New IniFile(CfgFile)

        ' It uses the same fallback as config_valor; for the driver the default is empty, which
        ' makes Load stop at the configuration tab.
        Try
            Valor_config = MyIniFile.ReadValue(Tipo, Variable)
        Catch ex As Exception
            MyIniFile.WriteValue(Tipo, Variable, Defecto)
            Valor_config = Defecto
        End Try

        Return Valor_config
    End Function

    'Ponen dígitos delante
    Public Function Pd(ByVal n As String, ByVal totalDigits As Integer) As String
        ' It pads on the left to totalDigits and never truncates, so 5 with 2 digits gives "05"
        ' and 123 gives "123". Numeric arguments are turned into strings with the local decimal
        ' separator, which the next step turns into a dot.
        If totalDigits > Len(n) Then
            Pd = StrDup(totalDigits - Len(n), "0") & n
        Else
            Pd = n
        End If
        'Sustituye los puntos o comas por puntos según configuración local
        Pd = Pd.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
    End Function

    'Pone dígitos delante poniendo espacios
    Public Function Sd(ByVal n As String, ByVal totalDigits As Integer) As String
        ' This works like Pd but pads with spaces, so 7 with 3 digits gives "  7".
        If totalDigits > Len(n) Then
            Sd = StrDup(totalDigits - Len(n), " ") & n
        Else
            Sd = n
        End If
        'Sustituye los puntos o comas por puntos según configuración local
        Sd = Sd.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
    End Function

#End Region

#Region "Control del telescopio y camara"

    'Conecta el telescopio y la cámara
    Private Sub Conecta_devices()
        ' The telescope is connected before the camera, and End terminates the whole application
        ' if either connection does not take.
        Telescopio = CreateObject(Interfaz)
        Telescopio.Connected = True
        If Not Telescopio.Connected Then
            MsgBox("Error en conexión al telescopio")
            End
        End If

        Camara = CreateObject("MaxIm.CCDCamera")
        Camara.LinkEnabled = True
        If Not Camara.LinkEnabled Then
            MsgBox("Error en conexión a cámara")
            End
        End If
        ' The binning list is zero-based, so index 1 means 2x2. The main imager takes BinX and
        ' BinY, while the guider takes GuiderBinning.
        If Imager.SelectedIndex = 0 Then
            Camara.BinX = Binning.SelectedIndex + 1
            Camara.BinY = Binning.SelectedIndex + 1
        Else
            Camara.GuiderBinning = Binning.SelectedIndex + 1
        End If

    End Sub

    'Desconecta el telescopio y la cámara
    Private Sub Desconecta_devices()
        ' Errors are swallowed so that closing still works when the devices were never created, as
        ' after Load exits for lack of a driver. A failure on the telescope skips the camera
        ' lines.
        Try
            Telescopio.Connected = False
            Telescopio = Nothing
            Camara.LinkEnabled = False
            Camara = Nothing
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Eventos de carga y cierre de la forma"

    Private Sub Occult_Shot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.IO.Directory.CreateDirectory(Path)
        'Lee la configuración
        Interfaz = config_string("Driver", "Telescopio", "")
        ' With no driver, Load returns before connecting and before the timer starts, so the user
        ' has to choose a driver and save.
        If Interfaz = "" Then
            MsgBox("ERROR: Debe configurar el driver del telescopio")
            Pestañas.SelectedTab = Configuracion
            Exit Sub
        End If
        Driver.Clear()
        Driver.AppendText(Interfaz)

        ' Imager index 0 is the main camera and 1 the guider. BN is stored one-based, so BN=2
        ' selects list index 1.
        Imager.SelectedIndex = config_valor("Imagen", "Camara", 0)
        Exposicion.Value = CInt(config_valor("Imagen", "Tiempo", 120))
        Binning.SelectedIndex = CInt(config_valor("Imagen", "BN", 1)) - 1
        Filtro.SelectedIndex = config_valor("Imagen", "Filtro", 0)

        'Conecta dispositivos
        Conecta_devices()

        Cancelar.Enabled = False
        Foto.Enabled = True
        Foto.BackColor = Color.LightGreen
        Programar.Enabled = True
        Programar.BackColor = Color.LightGreen

        ActualizaCoordenadas.Start()
    End Sub

    Private Sub Occult_Shot_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' End runs after the disconnect and stops the application at once.
        Desconecta_devices()
        End
    End Sub

#End Region

#Region "Botones de configuracion"

    Private Sub Grabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grabar.Click
        Dim MyIniFile As New IniFile(CfgFile)

        ' The timer is stopped before the devices are released, so a tick cannot query a released
        ' telescope.
        ActualizaCoordenadas.Stop()
        Desconecta_devices()

        'Graba la configuración
        If Interfaz = "" Then
            MsgBox("ERROR: Debe seleccionar telescopio")
            ' Leaving here keeps the devices disconnected and the timer stopped until a driver is
            ' chosen and saved again.
            Exit Sub
        End If
        MyIniFile.WriteValue("Driver", "Telescopio", Interfaz)

        If Imager.SelectedIndex = 0 Then
            ' "0" and "1" match the Imager index that Load restores.
            MyIniFile.WriteValue("Imagen", "Camara", "0")
        Else
            MyIniFile.WriteValue("Imagen", "Camara", "1")
        End If
        MyIniFile.WriteValue("Imagen", "Tiempo", Exposicion.Value)
        MyIniFile.WriteValue("Imagen", "BN", Binning.SelectedIndex + 1)
        MyIniFile.WriteValue("Imagen", "Filtro", Filtro.SelectedIndex)

        Conecta_devices()
        ActualizaCoordenadas.Start()

        Foto.Enabled = True
        Foto.BackColor = Color.LightGreen
        Programar.Enabled = True
        Programar.BackColor = Color.LightGreen
        Pestañas.SelectedTab = Fotos

    End Sub

    Private Sub Selector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Selector.Click
        Dim C As New ASCOM.Utilities.Chooser
        C.DeviceType = "Telescope" ' Requests a telescope driver
        ' The current ID is passed so the chooser can start from it; the result replaces Interfaz
        ' but is written to the INI file only by Grabar.
        Interfaz = C.Choose(Interfaz)
        Driver.Clear()
        Driver.AppendText(Interfaz)
    End Sub

#End Region

#Region "Botones de realizar foto"

    'Actualiza las coordenadas
    Private Sub ActualizaCoordenadas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaCoordenadas.Tick
        Dim RA_D, DEC_D, RA_m, DEC_m, RA_s, DEC_s

        ' Decimal hours are split by truncation, not rounding: 5.7625 gives 5 h, then 0.7625*60 =
        ' 45.75 gives 45', then 0.75*60 = 45".
        Dim RA = Telescopio.RightAscension
        RA_D = Fix(RA)
        Dim Resto_RA As Double = (RA - RA_D) * 60
        RA_m = Fix(Resto_RA)
        Resto_RA = (Resto_RA - RA_m) * 60
        RA_s = Fix(Resto_RA)

        Dim DEC = Telescopio.Declination
        DEC_D = Fix(DEC)
        Dim Resto_DEC As Double = (DEC - DEC_D) * 60
        ' Minutes and seconds print unsigned and the sign stands before the degrees' zeros. For
        ' -12.5 the degrees are -12 and the remainder -30 shows as 30, giving "-12° 30' 00"", and
        ' -0.5 gives "-00° 30' 00"".
        If DEC < 0 Then
            Resto_DEC = Abs(Resto_DEC)
        End If
        DEC_m = Fix(Resto_DEC)
        Resto_DEC = (Resto_DEC - DEC_m) * 60
        DEC_s = Fix(Resto_DEC)

        bxRA.Clear()
        bxDEC.Clear()
        bxRA.AppendText(Pd(RA_D, 2) & "h " & Pd(RA_m, 2) & "' " & Pd(RA_s, 2) & """")
        ' Positive declinations get three digits, so 45 shows as "045°", the same width as a
        ' negative value such as "-12°".
        bxDEC.AppendText(If(DEC < 0, "-" & Pd(Abs(DEC_D), 2), Pd(DEC_D, 3)) & "° " & Pd(DEC_m, 2) & "' " & Pd(DEC_s, 2) & """")

        bxDia.Clear()
        bxHora.Clear()
        bxDia.ForeColor = Color.DarkGreen
        bxHora.ForeColor = Color.DarkGreen
        bxDia.AppendText(Date.Now.ToString("yyyy-MM-dd"))
        bxHora.AppendText(Date.Now.ToString("HH:mm:ss"))
        ' TimeOfDay drops fractions of a second and, like TimeValue, sits on the same base date,
        ' so this matches on a tick inside the scheduled second or, when the timer skipped that
        ' second, inside the next one. Programado is cleared before the shot, so that the ticks
        ' during the exposure don't start it again.
        If Programado And (Hora_Programada <= TimeOfDay) And (TimeOfDay <= Hora_Programada.AddSeconds(1)) Then
            Programado = False
            Programar.Enabled = False
            Programar.BackColor = Color.LightCoral
            Fotografia()
            Foto.Enabled = True
            Foto.BackColor = Color.LightGreen
            Programar.Enabled = True
            Programar.BackColor = Color.LightGreen
            udHora.Enabled = True
            udMinuto.Enabled = True
            udSegundo.Enabled = True
        End If
    End Sub

    'Función principal de fotografía
    Private Sub Fotografia()
        ' Tracking is stopped before the exposure and restored afterwards.
        If Telescopio.CanSetTracking Then
            If Telescopio.Tracking Then
                Telescopio.Tracking = False
            End If
        Else
            Windows.Forms.MessageBox.Show("WARNING: La montura no permite parar los motores. Párelos manualmente.")
        End If
        Dim Fecha As String
        Dim Fecha_nombre_archivo As String
        With Date.Now
            Fecha = .ToString("yyyyMMdd-HHmmss")
        End With

        ' The file name carries the local date and time to the second, e.g.
        ' Imagen_20240101-213005.FIT in the Occult_Shot folder.
        Fecha_nombre_archivo = Path & "\Imagen_" & Fecha & ".FIT"

        Try
            If Imager.SelectedIndex = 0 Then
                Cancelar.Enabled = True
                Camara.Expose(Convert.ToInt32(Exposicion.Value), 1, Filtro.SelectedIndex)
                ' The loop polls every 100 ms and pumps messages, so the form keeps repainting,
                ' Cancelar can be clicked and timer ticks keep running during the exposure.
                While Not Camara.ImageReady
                    Windows.Forms.Application.DoEvents()
                    Threading.Thread.Sleep(100)
                End While
            Else
                ' Guider exposures cannot be cancelled, because Cancelar_Click only aborts on the
                ' main imager.
                Cancelar.Enabled = False
                Camara.GuiderExpose(Convert.ToInt32(Exposicion.Value))
                While Camara.GuiderRunning
                    Windows.Forms.Application.DoEvents()
                    Threading.Thread.Sleep(100)
                End While
            End If
            Camara.SaveImage(Fecha_nombre_archivo)
        Catch ex As Exception
            MsgBox("ERROR: No se ha podido hacer o guardar la imagen: " & ex.Message)
        End Try

        ' This runs even when the exposure or save threw, because the catch above only reports
        ' the error, so tracking is restarted after every attempt.
        Cancelar.Enabled = False
        If Telescopio.CanSetTracking Then
            If Not Telescopio.Tracking Then
                Telescopio.Tracking = True
            End If
        Else
            Windows.Forms.MessageBox.Show("WARNING: La montura no permite arrancar los motores. Arránquelos manualmente.")
        End If
    End Sub

    'Hacer foto
    Private Sub Foto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Foto.Click
        ' Both buttons are disabled because Fotografia pumps messages while it waits, and an
        ' enabled button could start a second shot inside the first.
        Foto.Enabled = False
        Foto.BackColor = Color.LightCoral
        Programar.Enabled = False
        Programar.BackColor = Color.LightGray
        Fotografia()
        Foto.Enabled = True
        Foto.BackColor = Color.LightGreen
        Programar.Enabled = True
        Programar.BackColor = Color.LightGreen
    End Sub

    'Programar foto
    Private Sub Programar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Programar.Click
        If Not Programado Then
            ' The three numeric fields are joined as text, so 21, 5 and 9 give "21:5:9", which
            ' TimeValue reads as 21:05:09 on its base date.
            Hora_Programada = TimeValue(udHora.Value & ":" & udMinuto.Value & ":" & udSegundo.Value)
            Programado = True
            Foto.Enabled = False
            Foto.BackColor = Color.LightGray
            Programar.BackColor = Color.LightBlue
            udHora.Enabled = False
            udMinuto.Enabled = False
            udSegundo.Enabled = False
        Else
            ' A second click cancels the pending shot and unlocks the time fields.
            Programado = False
            Foto.Enabled = True
            Foto.BackColor = Color.LightGreen
            Programar.BackColor = Color.LightGreen
            udHora.Enabled = True
            udMinuto.Enabled = True
            udSegundo.Enabled = True
        End If

    End Sub

    'Finalizar programa
    Private Sub Finalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Finalizar.Click
        Desconecta_devices()
        End
    End Sub

    'Cancela exposición
    Private Sub Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancelar.Click
        ' Aborting only applies to the main camera; for the guider this click does nothing.
        If Imager.SelectedIndex = 0 Then
            Camara.AbortExposure()
        End If
    End Sub

#End Region

End Class
