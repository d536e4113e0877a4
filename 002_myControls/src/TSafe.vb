' Raise runs each event handler on its target's thread when needed. set_numeric_safevalue clamps a
' value into a NumericUpDown's range.
Imports System.Windows.Forms
Public Module TSafe
	Public Sub Raise(ByVal [event] As [Delegate], ByVal ParamArray data As Object())
		If [event] IsNot Nothing Then
			For Each e As [Delegate] In [event].GetInvocationList()
				Dim s As System.ComponentModel.ISynchronizeInvoke = TryCast(e.Target, System.ComponentModel.ISynchronizeInvoke)
				' BeginInvoke queues the handler without waiting for it, while other handlers run
				' at once, in list order.
				If s IsNot Nothing AndAlso s.InvokeRequired Then	s.BeginInvoke(e, data) Else e.DynamicInvoke(data)
			Next
		End If
	End Sub
	Public Sub set_numeric_safevalue(numupdown As NumericUpDown, val As Integer)
		If val >= numupdown.Minimum AndAlso val <= numupdown.Maximum Then
			numupdown.Value = val
		ElseIf val > numupdown.Maximum Then
			numupdown.Value = numupdown.Maximum
		Else
			numupdown.Value = numupdown.Minimum
		End If
	End Sub
End Module
