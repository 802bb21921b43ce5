'Lee y escribe el fichero INI de la configuración: líneas [Seccion] y Clave=Valor
Public Class IniFile

    Private FilePath As String

    Public Sub New(ByVal FilePath As String)
        Me.FilePath = FilePath
    End Sub

    'Devuelve el valor de la clave; lanza una excepción si falta el fichero, la sección o la clave
    Public Function ReadValue(ByVal Section As String, ByVal Key As String) As String
        Dim Lines As New List(Of String)(IO.File.ReadAllLines(FilePath))
        Dim Start As Integer = FindSection(Lines, Section)
        If Start < 0 Then Throw New KeyNotFoundException("No existe la sección [" & Section & "]")
        Dim i As Integer = FindKey(Lines, Start, Key)
        If i < 0 Then Throw New KeyNotFoundException("No existe la clave " & Key & " en [" & Section & "]")
        Return Lines(i).Substring(Lines(i).IndexOf("="c) + 1).Trim()
    End Function

    'Cambia el valor de la clave, o añade la clave, la sección o el fichero que falten
    Public Sub WriteValue(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim Lines As New List(Of String)
        If IO.File.Exists(FilePath) Then Lines.AddRange(IO.File.ReadAllLines(FilePath))
        Dim Start As Integer = FindSection(Lines, Section)
        If Start < 0 Then
            Lines.Add("[" & Section & "]")
            Start = Lines.Count - 1
        End If
        Dim i As Integer = FindKey(Lines, Start, Key)
        If i >= 0 Then
            Lines(i) = Key & "=" & Value
        Else
            Lines.Insert(SectionEnd(Lines, Start), Key & "=" & Value)
        End If
        IO.File.WriteAllLines(FilePath, Lines)
    End Sub

    Private Shared Function FindSection(ByVal Lines As List(Of String), ByVal Section As String) As Integer
        Return Lines.FindIndex(Function(l) String.Equals(l.Trim(), "[" & Section & "]", StringComparison.OrdinalIgnoreCase))
    End Function

    'Índice de la línea siguiente a la última de la sección que empieza en Start
    Private Shared Function SectionEnd(ByVal Lines As List(Of String), ByVal Start As Integer) As Integer
        Dim i As Integer = Lines.FindIndex(Start + 1, Function(l) l.Trim().StartsWith("["))
        Return If(i < 0, Lines.Count, i)
    End Function

    Private Shared Function FindKey(ByVal Lines As List(Of String), ByVal Start As Integer, ByVal Key As String) As Integer
        For i As Integer = Start + 1 To SectionEnd(Lines, Start) - 1
            Dim Eq As Integer = Lines(i).IndexOf("="c)
            If Eq > 0 AndAlso String.Equals(Lines(i).Substring(0, Eq).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Class
