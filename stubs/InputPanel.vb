' Stand-in for the phone's soft keyboard, Microsoft.WindowsCE.Forms.InputPanel, which only Windows CE
' has. frmPerference's designer creates one; here there is no keyboard for it to show.
Namespace Global.Microsoft.WindowsCE.Forms
	Public Class InputPanel
	End Class
End Namespace
