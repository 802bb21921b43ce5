' Stand-in for an ASCOM telescope driver: a mount that starts at STANDIN_RA (hours) and
' STANDIN_DEC (degrees), and lets the sky turn under it while tracking is stopped.
' STANDIN_CANSETTRACKING=false makes a mount whose tracking cannot be set.
Imports System.Globalization
Imports System.Runtime.InteropServices

<ProgId("ASCOM.StandIn.Telescope")>
Public Class StandInTelescope

    ' Seconds of right ascension that pass per second of clock time.
    Private Const SiderealRate As Double = 1.00273791

    Private RA As Double = Reading("STANDIN_RA")
    Private Stopped As Date
    Private IsTracking As Boolean = True

    Public Property Connected As Boolean
    Public ReadOnly Property Declination As Double = Reading("STANDIN_DEC")
    Public ReadOnly Property CanSetTracking As Boolean = Environment.GetEnvironmentVariable("STANDIN_CANSETTRACKING") <> "false"

    Public ReadOnly Property RightAscension As Double
        Get
            If IsTracking Then Return RA
            Dim Hours As Double = (RA + (Date.UtcNow - Stopped).TotalSeconds * SiderealRate / 3600) Mod 24
            Return If(Hours < 0, Hours + 24, Hours)
        End Get
    End Property

    Public Property Tracking As Boolean
        Get
            Return IsTracking
        End Get
        Set(ByVal value As Boolean)
            If value = IsTracking Then Return
            If value Then RA = RightAscension Else Stopped = Date.UtcNow
            IsTracking = value
        End Set
    End Property

    Private Shared Function Reading(ByVal Name As String) As Double
        Dim Text As String = Environment.GetEnvironmentVariable(Name)
        Return If(String.IsNullOrEmpty(Text), 0, Double.Parse(Text, CultureInfo.InvariantCulture))
    End Function

End Class
