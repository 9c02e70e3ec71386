' Presents a modal pick-one dialog over a bound list of KeuzeItem entries, each carrying an ID,
' display text and an optional attached object. Callers fill the list through AddItem, then call
' ShowDialog or ShowDialogDefaultSelectedObject, which binds the list and preselects a default. It
' then either shows the form or, when there is a single entry and direct picking is on, selects
' that entry at once. Clicks, Enter and the select button all go through SelecteerItem, which
' stores the pick, sets DialogResult to OK and raises Resultaat. When the choice is mandatory,
' FormClosing blocks every close that is not OK.
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Public Class FrmKeuzeScherm

    ''' <summary>
    ''' Declared WithEvents so that every Add or Clear reaches the ListChanged handler, which
    ''' resizes the list control.
    ''' </summary>
    Private WithEvents m_keuzeLijst As New BindingList(Of KeuzeItem)
    ''' <summary>
    ''' A value of -1 means no preselection, so the first item ends up selected.
    ''' </summary>
    Private m_defaultId As Integer = -1
    Private m_KeuzeVerplicht As Boolean = True
    Private m_DirectKiezenBijEenKeuze As Boolean = True

    ''' <summary>
    ''' Holds the last pick and is Nothing until SelecteerItem sees a KeuzeItem selected; ClearItems
    ''' does not reset it.
    ''' </summary>
    Private m_SelectedValue As KeuzeItem = Nothing

    ''' <summary>
    ''' Raised from SelecteerItem before the modal form closes, and also on the single-item path
    ''' where the form is never shown.
    ''' </summary>
    Public Event Resultaat(ByVal Keuze As KeuzeItem, ByVal DialogResult As DialogResult)

    <ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "Maak een keuze...")>
    Public Property Onderwerp As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    <Editor(GetType(Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.DefaultValue(GetType(String), "")>
    Public Property Omschrijving As String
        Get
            Return Me.LblOmschrijving.Text
        End Get
        Set(ByVal value As String)
            ' VB strings have no escapes, so the literal two characters \n and every underscore
            ' both become line breaks; for example "Regel1_Regel2" shows on two lines.
            Me.LblOmschrijving.Text = value.Replace("\n", vbNewLine).Replace("_", vbNewLine)
            Me.LblOmschrijving.Visible = (value.Trim <> "")
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(Boolean), "true")>
    Public Property VerplichteKeuze As Boolean
        Get
            Return m_KeuzeVerplicht
        End Get
        Set(ByVal value As Boolean)
            m_KeuzeVerplicht = value
            ' The close box is hidden while a choice is mandatory, in line with the FormClosing
            ' guard.
            Me.CloseBox = Not value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(Boolean), "false")>
    Public Property ToonSelecteerKnop As Boolean
        Get
            Return Me.btnSelecteer.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.btnSelecteer.Visible = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(Boolean), "true")>
    Public Property DirectKiezenBijEenKeuze As Boolean
        Get
            Return m_DirectKiezenBijEenKeuze
        End Get
        Set(value As Boolean)
            m_DirectKiezenBijEenKeuze = value
        End Set
    End Property


    ''' <summary>
    ''' Only AddItem reads this, so it must be set before items are added to have any effect.
    ''' </summary>
    Public Property AutomatischeBreedte As Boolean = False

    Public ReadOnly Property GetResultaat As KeuzeItem
        Get
            Return m_SelectedValue
        End Get
    End Property

    Public ReadOnly Property Items As BindingList(Of KeuzeItem)
        Get
            Return m_keuzeLijst
        End Get
    End Property

    Public Sub SetWidth(ByVal width As Integer)
        Me.IlbKeuzes.Width = width
    End Sub

    Public Function AddItem(id As Integer, menuTekst As String, Optional [object] As Object = Nothing) As KeuzeItem

        Dim newItem As New KeuzeItem
        With newItem
            .ID = id
            .Tekst = menuTekst
            .Item = [object]
        End With

        ' Widens the list, but never narrows it, when text plus 16 pixels does not fit; for
        ' example, text measuring 200 in a 180-wide list sets the width to 216.
        If Me.AutomatischeBreedte Then
            '' Hoeveel pixels beslaat de tekst?
            Dim size As System.Drawing.Size = System.Windows.Forms.TextRenderer.MeasureText(menuTekst, Me.IlbKeuzes.Font)

            '' Is de breedte groter dan de huidige breedte?
            If (size.Width + 16 > Me.IlbKeuzes.Width) Then
                Me.IlbKeuzes.Width = size.Width + 16 'Plus de ruimte voor een scrolbar
            End If
        End If

        m_keuzeLijst.Add(newItem)

        Return newItem

    End Function

    Public Sub ClearItems()
        m_keuzeLijst.Clear()
    End Sub

    Private Sub m_keuzeLijst_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles m_keuzeLijst.ListChanged

        Dim max As Integer = m_keuzeLijst.Count
        If (max > 10) Then max = 10
        ' Shows at most 10 rows without scrolling; for example, 15 items with ItemHeight 20 give
        ' 10*20+2 = 202 pixels.
        Me.IlbKeuzes.Height = (max * Me.IlbKeuzes.ItemHeight) + 2
    End Sub

    Public Overloads Function ShowDialogDefaultSelectedObject(owner As IWin32Window, standaardItem As Object) As DialogResult

        ' Is er al een standaardkeuze?
        Dim KeuzeVooraf As FrmKeuzeScherm.KeuzeItem = m_keuzeLijst.ToList.Find(Function(x) x.Item IsNot Nothing AndAlso x.Item.Equals(standaardItem))
        If KeuzeVooraf IsNot Nothing Then
            Return ShowDialog(owner, KeuzeVooraf.ID, False)
        Else
            Return ShowDialog(owner, -1, False)
        End If
    End Function

    Public Overloads Function ShowDialog(owner As IWin32Window, Optional standaardItemID As Integer = -1, Optional alwaysOnTop As Boolean = False) As DialogResult

        m_defaultId = standaardItemID
        ' With an empty list nothing is shown and Abort is returned.
        If (m_keuzeLijst.Count > 0) Then
            Me.IlbKeuzes.DisplayMember = "Tekst"
            Me.IlbKeuzes.ValueMember = "ID"
            ' Rebinding on each call picks up items added since the previous call.
            Me.IlbKeuzes.DataSource = m_keuzeLijst
            Me.IlbKeuzes.SelectedValue = m_defaultId
            ' Falls back to the first row when no item has the default ID.
            If (Me.IlbKeuzes.SelectedIndex < 0) Then Me.IlbKeuzes.SelectedIndex = 0

            '' Er is maar een keuze, dan moet hij niet naar de kiezer komen
            If (m_keuzeLijst.Count = 1 AndAlso m_DirectKiezenBijEenKeuze) Then
                ' The form never appears here; the sole item is taken and OK is returned directly.
                SelecteerItem()
            Else
                Me.TopMost = alwaysOnTop
                '' Gebruik globale vorm als owner ontbreekt
                If (owner Is Nothing) Then owner = GlobalFunctions.GetGlobalParentForm()
                ' Centring on a parent only happens when an owner was given or found; otherwise
                ' the constructor's CenterScreen stays.
                If (owner IsNot Nothing) Then Me.StartPosition = FormStartPosition.CenterParent
                MyBase.ShowDialog(owner)
            End If
        Else
            ' Kan geen keuzescherm tonen dan is het niet de bedoeling.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If

        ' After the modal loop this is the form's final result, so the return value of
        ' MyBase.ShowDialog is not needed.
        Return Me.DialogResult
    End Function

    Private Sub SelecteerItem()
        ' When no KeuzeItem is selected, the previous selection is kept, yet the result still
        ' becomes OK.
        If (TypeOf (Me.IlbKeuzes.SelectedItem) Is KeuzeItem) Then
            m_SelectedValue = Me.IlbKeuzes.SelectedItem
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        RaiseEvent Resultaat(m_SelectedValue, Me.DialogResult)
    End Sub

    ''' <summary>
    ''' A single click already commits the choice, so a double click adds nothing beyond it.
    ''' </summary>
    Private Sub IlbKeuzes_Click(sender As Object, e As EventArgs) Handles IlbKeuzes.Click,
                                                                           IlbKeuzes.DoubleClick
        SelecteerItem()
    End Sub

    Private Sub FrmKeuzeScherm_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles MyBase.PreviewKeyDown, IlbKeuzes.PreviewKeyDown
        ' Escape and F4 close the form with Cancel only when the choice is optional; when it is
        ' mandatory they do nothing.
        Select Case e.KeyCode
            Case Keys.Escape
                If (m_KeuzeVerplicht = False) Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If

            Case Keys.F4
                If (m_KeuzeVerplicht = False) Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
        End Select
    End Sub

    Private Sub IlbKeuzes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown, btnSelecteer.KeyDown, IlbKeuzes.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                SelecteerItem()
            Case Keys.Down
                '' Moet hij springen van het laatste naar het eerste item?
                If (Me.IlbKeuzes.SelectedIndex = m_keuzeLijst.Count - 1) Then
                    Me.IlbKeuzes.SelectedIndex = 0
                    e.Handled = True  ' De pijl naar beneden mag niet doorgaan!
                End If
            Case Keys.Up
                '' Moet hij springen van het eerste naar het laatste item?
                If (Me.IlbKeuzes.SelectedIndex = 0 AndAlso m_keuzeLijst.Count > 0) Then
                    Me.IlbKeuzes.SelectedIndex = m_keuzeLijst.Count - 1
                    e.Handled = True  ' De pijl naar boven mag niet doorgaan!
                End If
        End Select
    End Sub

    Public Sub New(Optional onderwerp As String = "", Optional omschrijving As String = "", Optional verplichteKeuze As Boolean = True, Optional directKiezenBijEenKeuze As Boolean = True, Optional toonSelecteerKnop As Boolean = False, Optional automatischeBreedte As Boolean = False)
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.AutomatischeBreedte = automatischeBreedte
        Me.ToonSelecteerKnop = toonSelecteerKnop
        ' Changes the shared DevExpress default font to 9.75 pt for the whole application, not
        ' just this form, but only when it differs.
        Dim f As System.Drawing.Font = New System.Drawing.Font(DevExpress.Utils.AppearanceObject.DefaultFont.FontFamily, 9.75!, DevExpress.Utils.AppearanceObject.DefaultFont.Style)
        If (Not DevExpress.Utils.AppearanceObject.DefaultFont.Equals(f)) Then
            DevExpress.Utils.AppearanceObject.DefaultFont = f
            XtraMessageBox.AllowCustomLookAndFeel = True
        End If

        ' An empty subject keeps the title set in the designer.
        If (onderwerp <> "") Then Me.Onderwerp = onderwerp
        Me.Omschrijving = omschrijving
        Me.VerplichteKeuze = verplichteKeuze
        Me.DirectKiezenBijEenKeuze = directKiezenBijEenKeuze
        '' Startpositi bepalen
        If (Me.Parent Is Nothing) Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.StartPosition = FormStartPosition.CenterParent
        End If

    End Sub
    ''' <summary>
    ''' A single dialog entry; ID is matched against ValueMember and Tekst is shown through
    ''' DisplayMember.
    ''' </summary>
    Public Class KeuzeItem
        Implements IKeuzeItem, INotifyPropertyChanged

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Private Sub NotifyPropertyChanged(ByVal method As System.Reflection.MethodBase)
            ' The setter's method name, such as "set_Tekst", is split on the underscore, giving
            ' "Tekst" as the property name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(method.Name.Split("_"c)(1)))
        End Sub

        Private m_id As Integer = 0
        Public Property ID As Integer Implements IKeuzeItem.ID
            Get
                Return m_id
            End Get
            Set(value As Integer)
                m_id = value
                NotifyPropertyChanged(System.Reflection.MethodInfo.GetCurrentMethod())
            End Set
        End Property

        Private m_menuTekst As String = ""
        Public Property Tekst As String Implements IKeuzeItem.Tekst
            Get
                Return m_menuTekst
            End Get
            Set(value As String)
                m_menuTekst = value
                NotifyPropertyChanged(System.Reflection.MethodInfo.GetCurrentMethod())
            End Set
        End Property

        Private m_object As Object
        Public Property Item As Object Implements IKeuzeItem.Item
            Get
                Return m_object
            End Get
            Set(value As Object)
                ' Unlike ID and Tekst, changing the attached object raises no PropertyChanged.
                m_object = value
            End Set
        End Property

        ''' <summary>
        ''' An alias that reads and writes the same value as Item.
        ''' </summary>
        Public Property [Object] As Object
            Get
                Return Item
            End Get
            Set(value As Object)
                Item = value
            End Set
        End Property

    End Class

    Private Sub FrmKeuzeScherm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While a choice is mandatory, any close without OK is cancelled, whether it comes from
        ' the title bar or the keyboard, and a warning is shown.
        If (Me.DialogResult <> Windows.Forms.DialogResult.OK AndAlso Me.m_KeuzeVerplicht = True) Then
            e.Cancel = True
            EcMsgBox.Show("U dient een keuze te maken!", MsgBoxStyle.Exclamation, "", Nothing, False)
        End If
    End Sub


    ''' <summary>
    ''' The select button commits the current row the same way as a click or Enter.
    ''' </summary>
    Private Sub btnSelecteer_Click(sender As Object, e As EventArgs) Handles btnSelecteer.Click
        SelecteerItem()
    End Sub
End Class
