''' <summary>
''' Shows a bitmap in a dialog whose Caption maps onto the form's title. The constructor binds the
''' AfBreken function key to a button labelled "Sluiten". The key handler closes the dialog when
''' that key is pressed, and other function keys are ignored.
''' </summary>
Public Class ImageDialog
	Public Property Caption As String
		Get
			Return MyBase.Text
		End Get
		Set(value As String)
			MyBase.Text = value
		End Set
	End Property

	Public Property Image As Bitmap
		Get
			Return PictureEdit1.Image
		End Get
		Set(value As Bitmap)
			PictureEdit1.Image = value
		End Set
	End Property

	Public Sub New()
		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		_SetFunctietoets.Invoke(EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.AfBreken, "Sluiten", True, False, Me)
	End Sub

	Private Sub ImageDialog__FunctietoetsIngedrukt(functietoets As EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control) Handles MyBase._FunctietoetsIngedrukt
		Select Case functietoets
			Case EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.AfBreken
				Close()
		End Select
	End Sub

End Class
