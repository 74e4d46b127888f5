' Stand-in for the maker's product-registration check, which cannot be had here. It refuses every
' key, so the copy stays an evaluation copy.
Public Class CGenericRegistration
	Public Function IsKeyOK(ByVal key As String, ByVal deviceId As String) As Boolean
		Return False
	End Function
End Class
