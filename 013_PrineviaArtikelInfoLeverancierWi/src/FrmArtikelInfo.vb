' Shows article information fetched from a web service in a dialog that host applications can open
' through the interop form attributes. The host sets the public properties, and then Load (or a
' later GetArtikelInfo call) copies the article number and quantity into the text boxes and runs
' BindControls. BindControls fetches the article and fills both the detail binding source and a
' grid holding the article and its alternatives. Result holds the chosen article, and a grid row
' click replaces it. F12 closes with OK and F4 clears the result and cancels. The search button
' reads the text boxes back into the properties and repeats the lookup.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.EasyInterface
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid

Imports Microsoft.InteropFormTools

<InteropForm()> Public Class FrmArtikelInfo
    Inherits FrmBaseFunctionkeysDevX

    ''' <summary>
    ''' Last lookup result, Nothing when the number is empty or the lookup returned Nothing; unlike
    ''' m_result, row clicks do not change it.
    ''' </summary>
    Private m_ai As EcArtikelInfo

    <InteropFormProperty()> Public Property WebserviceURL() As String
    <InteropFormProperty()> Public Property Artikelnummer() As String
    <InteropFormProperty()> Public Property Artikelgroep() As Integer
    <InteropFormProperty()> Public Property Aantal() As Double
    <InteropFormProperty()> Public Property AppID() As Integer
    <InteropFormProperty()> Public Property AppSecret() As String
    <InteropFormProperty()> Public Property UserName() As String
    <InteropFormProperty()> Public Property UserPassword() As String
    <InteropFormProperty()> Public Property FiliaalNr() As Integer
    <InteropFormProperty()> Public Property ExtraParameters() As String = String.Empty

    Private m_result As EcArtikelInfo = Nothing
    ''' <summary>
    ''' Only BindControls (on a successful lookup), a row click or F4 change this, so it is Nothing
    ''' until an article has been found.
    ''' </summary>
    Public ReadOnly Property Result() As EcArtikelInfo
        Get
            Return m_result
        End Get
    End Property

    Sub New()

        ' Deze aanroep is vereist voor de Windows Form Designer.
        InitializeComponent()
        ' Controls toevoegen binnen InitializeComponent

    End Sub

    Private Sub FrmArtikelInfo__FunctietoetsIngedrukt(ByVal functietoets As EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As System.Windows.Forms.Control) Handles MyBase._FunctietoetsIngedrukt
        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4
                ' Cleared before cancelling, so a host that reads Result after a cancelled dialog
                ' gets Nothing.
                m_result = Nothing
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub

    Private Sub FrmArtikelInfo__SetFunctietoetsenVoorControl(ByVal control As System.Windows.Forms.Control) Handles MyBase._SetFunctietoetsenVoorControl
        'Functietoetsen.

        Me._SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F4, String.Empty, True, False, Nothing)
        Me._SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F12, "Overnemen", True, False, Nothing)

    End Sub

    Private Sub FrmArtikelInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Fallback context with zero branch and employee and an empty connection string, so the
        ' lookup and the blank EcArtikelInfo below always receive a context.
        If MyBase.Context Is Nothing Then
            MyBase.Context = New EcContext With {.Filiaalnr = 0, .Medewerkernr = 0, .ConnectionString = ""}
        End If

        'artikelnr
        txtArtikelnr.Text = Me.Artikelnummer
        ' Relies on implicit Double-to-String conversion, so the quantity is shown in the current
        ' culture's format.
        txtAantal.Text = Me.Aantal
        BindControls()
    End Sub

    Private Sub BindControls()
        m_ai = Nothing
        ' With no article number the web call is skipped and the blank-record branch below runs.
        If Not String.IsNullOrEmpty(Me.Artikelnummer) Then
            m_ai = EiEasyTradeArtikelInfo.GetInfoExt(Me.Context, Me.WebserviceURL, Me.AppID, Me.AppSecret, Me.UserName, Me.UserPassword, Me.Artikelnummer, Me.Artikelgroep, Me.Aantal, Me.FiliaalNr, Me.ExtraParameters)

            If Not m_ai Is Nothing Then
                EcArtikelInfoBindingSource.DataSource = m_ai

                ' Grid rows are the main article first, then its alternatives in order; an article
                ' with two alternatives gives three rows.
                Dim resultaat As BindingList(Of EcArtikelInfo) = New BindingList(Of EcArtikelInfo)

                resultaat.Add(m_ai)

                For Each ai As EcArtikelInfo In m_ai.AlternatieveArtikelen
                    resultaat.Add(ai)
                Next

                GcArtikelen.DataSource = resultaat
                m_result = m_ai
            End If
        End If

        ' A blank record clears the bound detail fields, so no data from an earlier lookup stays
        ' visible.
        If m_ai Is Nothing Then
            EcArtikelInfoBindingSource.DataSource = New EcArtikelInfo(Me.Context)
            Me.GcArtikelen.DataSource = Nothing
        End If

        ' Stores the number and group returned by the lookup, so the next lookup starts from those
        ' values.
        If m_ai IsNot Nothing Then
            Me.Artikelnummer = m_ai.Artikelnummer
            Me.Artikelgroep = m_ai.Artikelgroep
        End If
    End Sub

    <InteropFormMethod()> Public Sub GetArtikelInfo()
        'Rebind root to control
        txtArtikelnr.Text = Me.Artikelnummer
        txtAantal.Text = Me.Aantal
        BindControls()
    End Sub


    Private Sub btnZoek_Click(sender As Object, e As EventArgs) Handles btnZoek.Click
        Me.Artikelnummer = txtArtikelnr.Text
        ' Val reads only the leading numeric part, always with a period as the decimal point: "3
        ' st" gives 3 and non-numeric text gives 0.
        Me.Aantal = Val(txtAantal.Text)
        GetArtikelInfo()
    End Sub

    Private Sub GvArtikelen_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GvArtikelen.RowClick
        ' GetRow returns Object, so the assignment to m_result depends on an implicit cast to
        ' EcArtikelInfo.
        Me.EcArtikelInfoBindingSource.DataSource = Me.GvArtikelen.GetRow(e.RowHandle)
        Me.m_result = Me.GvArtikelen.GetRow(e.RowHandle)
        'Artikelnummer/Artikelgroep --> Het ingevulde artikelnr/groep (BindText) (property)
        Me.Artikelnummer = Me.m_result.Artikelnummer
        Me.Artikelgroep = Me.m_result.Artikelgroep
    End Sub

    Private Sub txtArtikelnr_Click(sender As Object, e As EventArgs) Handles txtArtikelnr.Click
        ' Empties the field on each click so a new number can be typed directly.
        txtArtikelnr.Text = ""
    End Sub

End Class
