' Stand-in for the one member of the VB6 compatibility library that the program calls
' (Microsoft.VisualBasic.Compatibility.VB6.ShowForm); that library is not to be had here.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ' Shows Form owned by OwnerForm: modeless when Modal is 0, else as a dialog.
        Public Sub ShowForm(ByVal Form As System.Windows.Forms.Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As System.Windows.Forms.Form = Nothing)
            If Modal = 0 Then
                Form.Show(OwnerForm)
            Else
                Form.ShowDialog(OwnerForm)
            End If
        End Sub
    End Module
End Namespace
