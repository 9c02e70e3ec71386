Imports Prinevia.EasySEPA

''' <summary>
''' Dit is een <typeparamref name="ComClass"/> om IBAN te kunnen gebruiken in de omgevingen waar tot nu toe ook EW-Data werd gebruikt.
''' </summary>
<ComClass()>
Public Class IBAN

  ''' <summary>
  ''' These are pass-throughs, so all IBAN and BIC rules come from EasySEPA.Globals.
  ''' </summary>
  Public Function IBANCheck(ibanNummer As String) As Boolean
    Return Globals.IBANCheck(ibanNummer)
  End Function

  Public Function BICFromIBAN(ibanNummer As String) As String
    Return Globals.BICFromIBAN(ibanNummer)
  End Function

  Public Function OldNumberFromIBAN(ibanNummer As String) As String
    Return Globals.OldNumberFromIBAN(ibanNummer)
  End Function

End Class
