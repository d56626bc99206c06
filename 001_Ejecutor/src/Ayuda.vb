' Shows help text that can't be edited, plus a support link. Load stores the text box's contents
' in HelpText, and each later change to the box is put back to it. Hovering the link underlines
' it; clicking it, after an OK confirmation, opens a web page via Navigator and hides the form.
Imports Microsoft.VisualBasic.Compatibility

Friend Class Ayuda
	Inherits System.Windows.Forms.Form
	Public HelpText As String
	
	
	
	Private Sub Ayuda_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
HelpText = Text1.Text
		
	End Sub
	
	Private Sub Ayuda_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		' The pointer is over the form rather than the link, so this clears the underline set in
		' soporte_MouseMove.
		soporte.font = VB6.FontChangeUnderline(soporte.Font, False)
	End Sub
	
	Private Sub soporte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles soporte.Click
		If MsgBox("Controle estar conectado a Internet y pulse Aceptar", MsgBoxStyle.OkCancel, "ZALVOZA") = MsgBoxResult.Ok Then
			Call Navigator(Me.Handle.ToInt32, "http://www.support-desk.example/tickets")
			Me.Hide()
		End If
	End Sub
	
	Private Sub soporte_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles soporte.MouseMove
		soporte.font = VB6.FontChangeUnderline(soporte.Font, True)
	End Sub
	

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
' Until Load sets HelpText, changes to the box are kept.
If HelpText Is Nothing Then Exit Sub
Text1.Text = HelpText
	End Sub
End Class
