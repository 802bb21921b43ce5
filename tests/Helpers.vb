' What the form tests share: the program's folder under $HOME, a form started on a given INI,
' the message loop pumped while waiting, and a timer that acts on the dialogs the form opens.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    Public ReadOnly Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/Occult_Shot"
    Public ReadOnly IniPath As String = Folder & "/Occult_Shot.ini"
    Public Const Mount As String = "ASCOM.StandIn.Telescope"

    ' A new form, not yet shown, over the INI lines given (none: no INI), with no images in the
    ' folder and the stand-in mount at RA and DEC.
    Public Function NewForm(ByVal Ini As String(), Optional ByVal RA As String = "0", Optional ByVal DEC As String = "0",
                            Optional ByVal CanSetTracking As String = Nothing) As Global.Occult_Shot.Occult_Shot
        IO.Directory.CreateDirectory(Folder)
        IO.File.Delete(IniPath)
        If Ini IsNot Nothing Then IO.File.WriteAllLines(IniPath, Ini)
        For Each Image As String In Shots()
            IO.File.Delete(Image)
        Next
        Environment.SetEnvironmentVariable("STANDIN_RA", RA)
        Environment.SetEnvironmentVariable("STANDIN_DEC", DEC)
        Environment.SetEnvironmentVariable("STANDIN_CANSETTRACKING", CanSetTracking)
        Return New Global.Occult_Shot.Occult_Shot
    End Function

    ' A saved INI with the stand-in mount and these picture settings.
    Public Function Saved(ByVal Camara As Integer, ByVal Tiempo As Integer, ByVal BN As Integer, ByVal Filtro As Integer) As String()
        Return {"[Driver]", "Telescopio=" & Mount, "[Imagen]", "Camara=" & Camara, "Tiempo=" & Tiempo, "BN=" & BN, "Filtro=" & Filtro}
    End Function

    Public Function Find(Of T As Control)(ByVal F As Form, ByVal Name As String) As T
        Return CType(F.Controls.Find(Name, True)(0), T)
    End Function

    ' The name the form gives an image started at that second.
    Public Function Name(ByVal At As Date) As String
        Return "Imagen_" & At.ToString("yyyyMMdd-HHmmss") & ".FIT"
    End Function

    Public Function Shots() As String()
        Return IO.Directory.GetFiles(Folder, "Imagen_*.FIT")
    End Function

    ' The header cards of a FITS file, keyword to value.
    Public Function Header(ByVal Path As String) As Dictionary(Of String, String)
        Dim Cards As New Dictionary(Of String, String)
        Dim Block As String = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(Path), 0, 2880)
        For i As Integer = 0 To Block.Length - 80 Step 80
            If Block(i + 8) = "="c Then Cards(Block.Substring(i, 8).Trim()) = Block.Substring(i + 10, 70).Trim().Trim("'"c).Trim()
        Next
        Return Cards
    End Function

    ' Pumps the message loop until Done or until the seconds pass, and returns Done.
    Public Function WaitFor(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Double = 5) As Boolean
        Dim Until As Date = Date.Now.AddSeconds(Seconds)
        While Not Done() AndAlso Date.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return Done()
    End Function

    ' Runs Act while a timer passes each dialog that opens over the forms to Answer, once.
    Public Sub Answering(ByVal Answer As Action(Of Form), ByVal Act As Action)
        Dim Answered As New HashSet(Of Form)
        Using Clock As New Timer With {.Interval = 100}
            AddHandler Clock.Tick, Sub()
                                       For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Dialog.Visible AndAlso Not TypeOf Dialog Is Global.Occult_Shot.Occult_Shot AndAlso Answered.Add(Dialog) Then Answer(Dialog)
                                       Next
                                   End Sub
            Clock.Start()
            Act()
        End Using
    End Sub

    ' Runs Act, closing each message box that opens meanwhile, and returns their messages.
    Public Function Dismissing(ByVal Act As Action) As List(Of String)
        Dim Messages As New List(Of String)
        Answering(Sub(Box)
                      Messages.Add(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
                      Box.Close()
                  End Sub, Act)
        Return Messages
    End Function

End Module
