' Bundles delegate-typed public fields through which a caller plugs in EbRelatie lookups: by one
' number, by a list of numbers returned as a dictionary keyed by number, or by search text
' returned as a binding list. The Zoekscherm fields instead return a single EbRelatie for a search
' text.
Imports System.ComponentModel

Namespace EasyBook
Public Class EbDelegates
  Public GetDebiteur As GetDebiteur_Delegate
  ''' <summary>
  ''' Assigns nothing, so every field stays Nothing until the caller sets it.
  ''' </summary>
  Sub New()
  End Sub
  Public Delegate Function GetDebiteur_Delegate(ByVal debiteurnr As Integer) As EbRelatie

  Public GetDebiteuren As GetDebiteuren_Delegate
  Public Delegate Function GetDebiteuren_Delegate(ByVal debiteurnrs As List(Of Integer)) As Dictionary(Of Integer, EbRelatie)

  Public FindDebiteuren As FindDebiteuren_Delegate
  Public Delegate Function FindDebiteuren_Delegate(ByVal zoektekst As String) As BindingList(Of EbRelatie)

  Public GetCrediteur As GetCrediteur_Delegate
  Public Delegate Function GetCrediteur_Delegate(ByVal crediteurnr As Integer) As EbRelatie

  Public GetCrediteuren As GetCrediteuren_Delegate
  Public Delegate Function GetCrediteuren_Delegate(ByVal crediteurnrs As List(Of Integer)) As Dictionary(Of Integer, EbRelatie)

  Public FindCrediteuren As FindCrediteuren_Delegate
  Public Delegate Function FindCrediteuren_Delegate(ByVal zoektekst As String) As BindingList(Of EbRelatie)

  Public ZoekschermDebiteur As ZoekschermDebiteur_Delegate
  Public Delegate Function ZoekschermDebiteur_Delegate(ByVal zoektekst As String) As EbRelatie

  Public ZoekschermCrediteur As ZoekschermCrediteur_Delegate
  Public Delegate Function ZoekschermCrediteur_Delegate(ByVal zoektekst As String) As EbRelatie
End Class
End Namespace
