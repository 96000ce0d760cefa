' Holds plain default settings for a stock item panel: which action controls are visible, plus
' pixel sizes and horizontal offsets.
Imports DortaRio
Imports SelbeNorBuildedGraphs

Public Class panelStocksItemConfig
	''' <summary>
	''' Each visibility flag starts True, so every control shows unless a caller clears it.
	''' </summary>
	Public showBuy As Boolean = True
	Public showSell As Boolean = True
	Public showSound As Boolean = True
	Public showSms As Boolean = True
	Public showMail As Boolean = True
	Public width As Integer = 299
	Public height As Integer = 24
	Public showClose As Boolean = True
	Public leftClose As Integer = 274
	Public leftPanel As Integer = 150
End Class
