''' <summary>
''' Four states with explicit values 0 to 3, so integer casts stay stable.
''' </summary>
Public Enum ShopPortalResult  As Integer
	Initialized = 0
	Cancelled = 1
	Processed = 2
	Problem = 3
End Enum
