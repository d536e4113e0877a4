' Limits the text box to four letters or digits, typed in upper case, with shortcuts off; other
' keys are dropped, except control keys such as Backspace. On leaving, the text is padded with
' trailing zeros and selected.
Imports System.Windows.Forms
Imports System.Drawing
Public Class PasswordTextbox : Inherits TextBox
	Public Sub New()
		MyBase.New
		Me.MaxLength = 4
		Me.ShortcutsEnabled = False
		Me.Font = New Font("Arial", 15, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
		Me.Text = "0000"
	End Sub

	Private Sub PasswordTextbox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyClass.KeyPress
		If Char.IsLetterOrDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
			e.KeyChar = UCase(e.KeyChar)
			e.Handled = False
		Else
			e.Handled = True
		End If
	End Sub
	Private Sub PasswordTextbox_Leave(sender As Object, e As EventArgs) Handles MyClass.Leave
		ConfirmText()
	End Sub
	Private Sub ConfirmText()
		Dim chars() As Char = {"0"c, "0"c, "0"c, "0"c}
		Dim i As Integer
		' Copies the typed characters over the zero template, so "A1" becomes "A100".
		For i = 0 To Me.TextLength - 1
			chars(i) = Me.Text.Chars(i)
		Next
		Me.Text = New String(chars)
		Me.SelectAll()
	End Sub
End Class
