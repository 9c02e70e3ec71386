Option Explicit On
Option Strict On

Imports Prinevia.RDW.WebserviceBase

Namespace EDinformatie
End Namespace
