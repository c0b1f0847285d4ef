' Opens the online help page in the default browser; if that throws, shows the error and the
' address to visit by hand.
Option Strict On
Option Explicit On 
Module modMain
	
	Public Sub Main()
		Try
			System.Diagnostics.Process.Start("http://www.helpsite.example/Interaction/help.aspx")
		Catch ex As Exception
			' The address is repeated here so the user can still reach help manually.
			MsgBox("Could not open online help." & vbLf & vbLf & "Details: " & ex.Message & vbLf & vbLf & "Please point your web browser to: http://www.helpsite.example/Interaction/help.aspx", MsgBoxStyle.Exclamation, "Online Help")
		End Try
		End
	End Sub
	
End Module
