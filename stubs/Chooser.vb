' Stand-in for the ASCOM Platform's driver chooser (ASCOM.Utilities.Chooser). It lists the
' drivers that this library stands in for: the classes whose ProgId is "ASCOM.<name>.<DeviceType>".
Imports System.Runtime.InteropServices

Namespace ASCOM.Utilities

    Public Class Chooser

        Public Property DeviceType As String = "Telescope"

        ' Returns the driver ID picked on OK (the default button), or "" on Cancel.
        Public Function Choose(ByVal DriverID As String) As String
            Using Dialog As New Form, Drivers As New ListBox, Ok As New Button, Cancel As New Button
                Dialog.Text = "ASCOM " & DeviceType & " Chooser"
                Dialog.ClientSize = New Drawing.Size(300, 150)
                Drivers.SetBounds(10, 10, 280, 95)
                Ok.SetBounds(130, 115, 75, 25)
                Cancel.SetBounds(215, 115, 75, 25)
                Ok.Text = "OK"
                Cancel.Text = "Cancel"
                Ok.DialogResult = DialogResult.OK
                Cancel.DialogResult = DialogResult.Cancel
                Dialog.AcceptButton = Ok
                Dialog.CancelButton = Cancel
                Dialog.Controls.AddRange(New Control() {Drivers, Ok, Cancel})
                For Each T As Type In GetType(Chooser).Assembly.GetTypes()
                    Dim Id As ProgIdAttribute = Attribute.GetCustomAttribute(T, GetType(ProgIdAttribute))
                    If Id IsNot Nothing AndAlso Id.Value.StartsWith("ASCOM.") AndAlso Id.Value.EndsWith("." & DeviceType) Then
                        Drivers.Items.Add(Id.Value)
                    End If
                Next
                If Drivers.Items.Contains(DriverID) Then Drivers.SelectedItem = DriverID
                If Dialog.ShowDialog() = DialogResult.OK AndAlso Drivers.SelectedItem IsNot Nothing Then
                    Return Drivers.SelectedItem
                End If
                Return ""
            End Using
        End Function

    End Class

End Namespace
