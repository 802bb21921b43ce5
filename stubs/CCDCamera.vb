' Stand-in for MaxIm DL's camera object (MaxIm.CCDCamera): a main camera and a guider whose
' exposures last clock time, on a 320 x 240 sensor whose images are saved as FITS files of
' blank pixels.
Imports System.Globalization
Imports System.Runtime.InteropServices

<ProgId("MaxIm.CCDCamera")>
Public Class StandInCCDCamera

    Private Const SensorWidth As Integer = 320
    Private Const SensorHeight As Integer = 240

    Public Property LinkEnabled As Boolean
    Public Property BinX As Short = 1
    Public Property BinY As Short = 1
    Public Property GuiderBinning As Short = 1

    Private Started As Date = Date.MinValue
    Private Seconds As Double
    Private Guider As Boolean
    Private Filter As Integer

    Public Sub Expose(ByVal Duration As Double, ByVal Light As Integer, ByVal Filter As Integer)
        Start(Duration, False)
        Me.Filter = Filter
    End Sub

    Public Sub GuiderExpose(ByVal Duration As Double)
        Start(Duration, True)
    End Sub

    ' The image keeps the time exposed until now.
    Public Sub AbortExposure()
        Seconds = Math.Min(Seconds, Elapsed())
    End Sub

    Public ReadOnly Property ImageReady As Boolean
        Get
            Return Elapsed() >= Seconds
        End Get
    End Property

    Public ReadOnly Property GuiderRunning As Boolean
        Get
            Return Guider AndAlso Elapsed() < Seconds
        End Get
    End Property

    ' Writes the last image: one FITS header in 2880-byte blocks, then 16-bit blank pixels.
    Public Sub SaveImage(ByVal Path As String)
        If Started = Date.MinValue Then Throw New InvalidOperationException("No image has been taken")
        Dim XBin As Integer = If(Guider, GuiderBinning, BinX)
        Dim YBin As Integer = If(Guider, GuiderBinning, BinY)
        Dim Header As New Text.StringBuilder
        Header.Append(Card("SIMPLE", "T")).Append(Card("BITPIX", 16)).Append(Card("NAXIS", 2))
        Header.Append(Card("NAXIS1", SensorWidth \ XBin)).Append(Card("NAXIS2", SensorHeight \ YBin))
        Header.Append(Card("EXPTIME", Math.Round(Seconds, 3))).Append(Card("XBINNING", XBin)).Append(Card("YBINNING", YBin))
        If Not Guider Then Header.Append(Card("FILTER", Filter))
        Header.Append(Card("DATE-OBS", "'" & Started.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture) & "'"))
        Header.Append("END".PadRight(80))
        Dim HeaderBytes As Byte() = Text.Encoding.ASCII.GetBytes(Header.ToString().PadRight(Blocks(Header.Length)))
        Dim Fits As Byte() = New Byte(HeaderBytes.Length + Blocks(2 * (SensorWidth \ XBin) * (SensorHeight \ YBin)) - 1) {}
        HeaderBytes.CopyTo(Fits, 0)
        IO.File.WriteAllBytes(Path, Fits)
    End Sub

    Private Sub Start(ByVal Duration As Double, ByVal Guider As Boolean)
        Started = Date.UtcNow
        Seconds = Duration
        Me.Guider = Guider
    End Sub

    Private Function Elapsed() As Double
        Return (Date.UtcNow - Started).TotalSeconds
    End Function

    ' An 80-character header card: numbers and logicals end in column 30, strings start in column 11.
    Private Shared Function Card(ByVal Key As String, ByVal Value As Object) As String
        Dim Text As String = Convert.ToString(Value, CultureInfo.InvariantCulture)
        Return (Key.PadRight(8) & "= " & If(Text.StartsWith("'"), Text.PadRight(20), Text.PadLeft(20))).PadRight(80)
    End Function

    ' Bytes rounded up to whole 2880-byte FITS blocks.
    Private Shared Function Blocks(ByVal Bytes As Integer) As Integer
        Return ((Bytes + 2879) \ 2880) * 2880
    End Function

End Class
