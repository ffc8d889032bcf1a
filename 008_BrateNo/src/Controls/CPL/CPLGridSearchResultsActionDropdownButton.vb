' Moves this DevExpress button's drop-down menu 110 pixels left of where the base button would
' place it.
Imports BrateNo.Controls.CPL

Namespace BrateNo.Controls.CPL
	Public Class CPLGridSearchResultsActionDropdownButton
		Inherits DevExpress.XtraEditors.DropDownButton
		Protected Overrides Function CalcMenuLocation() As System.Drawing.Point
			Dim pt As Drawing.Point
			pt = MyBase.CalcMenuLocation
			pt.X -= 110
			Return pt
		End Function
	End Class
End Namespace
