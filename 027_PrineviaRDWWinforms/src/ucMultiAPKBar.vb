' A WinForms card list of vehicle inspection reports that are queued to be sent, kept in step with
' the APKMulti table through ConnectionString. The nested APKBarItem objects sit in one binding
' list that feeds GridControl1 and LayoutView1. Adding, changing, moving or removing an item fires
' list events whose handlers write that row through StoreInDB and then renumber every row's sort
' order through FixDBSortID. GetFromDB runs the other way: it runs on load, on each TimerRefresh
' tick, on the refresh button and on most public reads. It sets m_ReadingFromDB so that the list
' events it causes do not write back.
Imports System.ComponentModel
Imports System.Reflection
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy
Imports DevExpress.XtraGrid.Views.Layout

Public Class ucMultiAPKBar
    Inherits UcBaseDevX

    ''' <summary>
    ''' Set only while GetFromDB rebuilds the list. StoreInDB and FixDBSortID test it and skip their
    ''' database writes, so the Add and RemoveAt calls made during a reload do not save or delete
    ''' rows.
    ''' </summary>
    Private m_ReadingFromDB As Boolean = False

    ''' <summary>
    ''' One queued report card. Each settable property stores its value and raises PropertyChanged
    ''' under its own name, so bound views and the owning list can see the change.
    ''' </summary>
    Public Class APKBarItem
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' Takes the property name from the calling setter's method name. For Kenteken that name is
        ''' "set_Kenteken", and the part after the first underscore is "Kenteken". It must be called
        ''' directly from a setter, and a property name that contains an underscore would be
        ''' reported only up to that underscore.
        ''' </summary>
        Private Sub NotifyPropertyChanged(ByVal method As MethodBase)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(method.Name.Split("_"c)(1)))
        End Sub

        Public Property Kenteken As String
            Set(value As String)
                m_kenteken = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_kenteken
            End Get
        End Property

        Public Property DataAPKGoedkeur As dataEKIAPK_MeldingGoedkeuringAPK
            Set(value As dataEKIAPK_MeldingGoedkeuringAPK)
                m_dataAPKGoedkeur = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_dataAPKGoedkeur
            End Get
        End Property

        Public Property DataAPKAfkeur As dataEKIAPK_MeldingAfkeuringAPK
            Set(value As dataEKIAPK_MeldingAfkeuringAPK)
                m_dataAPKAfkeur = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_dataAPKAfkeur
            End Get
        End Property

        Public Property APKRapport As Byte()
            Set(value As Byte())
                m_aPKRapport = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_aPKRapport
            End Get
        End Property

        Public Property LastErrorMessage As String
            Set(value As String)
                m_lastErrorMessage = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_lastErrorMessage
            End Get
        End Property

        Public Property AutoMerk As String
            Set(value As String)
                m_autoMerk = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_autoMerk
            End Get
        End Property

        Public Property AutoType As String
            Set(value As String)
                m_autoType = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_autoType
            End Get
        End Property

        ''' <summary>
        ''' Derived from AutoMerk and AutoType and raises no change notice of its own. If both are
        ''' empty it returns a single space.
        ''' </summary>
        Public ReadOnly Property Auto As String
            Get
                Return AutoMerk & " " & AutoType
            End Get
        End Property

        ''' <summary>
        ''' Maps Status to the user-facing Dutch caption. Any number outside the three enum members,
        ''' for example one read from apkm_Status, falls to "Onbekend".
        ''' </summary>
        Public ReadOnly Property StatusText As String
            Get
                Select Case Status
                    Case MultiAPKStatus.Niet_Verstuurd
                        Return "Nog niet afgemeld."
                    Case MultiAPKStatus.Verstuurd
                        Return "Afgemeld"
                    Case MultiAPKStatus.Fout_Bij_Versturen
                        Return "FOUT BIJ AFMELDEN!"
                    Case Else
                        Return "Onbekend"
                End Select
            End Get
        End Property

        Public Property Status As MultiAPKStatus
            Set(value As MultiAPKStatus)
                m_status = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_status
            End Get
        End Property

        ''' <summary>
        ''' Date Nothing is the default DateTime value, so a sample check counts as active exactly
        ''' when a quarantine time has been set. GetFromDB and the Add methods reset it to Nothing
        ''' to clear the flag.
        ''' </summary>
        Public ReadOnly Property Steekproef As Boolean
            Get
                Return If(QuarantaineTijd <> Nothing, True, False)
            End Get
        End Property

        Public ReadOnly Property SteekproefText As String
            Get
                If Steekproef Then
                    ' Only the time of day is shown, in 24-hour form. A quarantine time of 14:05
                    ' gives "JA - tot: 14:05".
                    Return "JA - tot: " & QuarantaineTijd.ToString("HH:mm")
                Else
                    Return "Nee"
                End If
            End Get
        End Property

        Public Property QuarantaineTijd As Date
            Set(value As Date)
                m_quarantaineTijd = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_quarantaineTijd
            End Get
        End Property

        Public Property APKDatum As Date
            Set(value As Date)
                m_aPKDatum = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set

            Get
                Return m_aPKDatum
            End Get
        End Property

        Public Property MeldDatumTijd As Date
            Set(value As Date)
                m_meldDatumTijd = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set
            Get
                Return m_meldDatumTijd
            End Get
        End Property

        Public Property Pasnummer As String
            Set(value As String)
                m_pasnummer = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set
            Get
                Return m_pasnummer
            End Get
        End Property

        Public Property KeurmeesterNaam As String
            Set(value As String)
                m_keurmeesterNaam = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set
            Get
                Return m_keurmeesterNaam
            End Get
        End Property

        Public Property EigenaarNaam As String
            Set(value As String)
                m_eigenaarNaam = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set
            Get
                Return m_eigenaarNaam
            End Get
        End Property

        Public Property Kilometerstand As Integer
            Set(value As Integer)
                m_kilometerstand = value
                NotifyPropertyChanged(MethodBase.GetCurrentMethod)
            End Set
            Get
                Return m_kilometerstand
            End Get
        End Property

        Private m_kenteken As String
        Private m_dataAPKGoedkeur As dataEKIAPK_MeldingGoedkeuringAPK
        Private m_dataAPKAfkeur As dataEKIAPK_MeldingAfkeuringAPK
        ''' <summary>
        ''' The report bytes are never read from or written to APKMulti here, so a reload always
        ''' leaves this Nothing.
        ''' </summary>
        Private m_aPKRapport As Byte() = Nothing
        Private m_lastErrorMessage As String = ""
        Private m_autoMerk As String
        Private m_autoType As String
        ''' <summary>
        ''' New cards start unsent, which is also the state that GetAantalMeldingenVoorPasnummer
        ''' counts against the per-inspector limit.
        ''' </summary>
        Private m_status As MultiAPKStatus = MultiAPKStatus.Niet_Verstuurd
        ''' <summary>
        ''' Left at Nothing (the default Date) so that Steekproef is False until a time is assigned.
        ''' </summary>
        Private m_quarantaineTijd As Date = Nothing
        Private m_aPKDatum As Date
        Private m_meldDatumTijd As Date
        Private m_pasnummer As String
        Private m_keurmeesterNaam As String
        Private m_eigenaarNaam As String
        Private m_kilometerstand As Integer

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    End Class

    ''' <summary>
    ''' Declared WithEvents so that the BeforeClear, BeforeRemove and ListChanged handlers below
    ''' catch every change and mirror it to the database. GridControl1 is bound to this same
    ''' instance on load and on re-enable.
    ''' </summary>
    Private WithEvents m_aPKItems As New Prinevia.EasyCore.EcBindinglist(Of APKBarItem)
    ''' <summary>
    ''' These numbers are stored in apkm_Status and compared with the stored values in the view
    ''' handlers. Changing a value breaks both the stored rows and those checks.
    ''' </summary>
    Public Enum MultiAPKStatus
        Niet_Verstuurd = 0
        Verstuurd = 1
        Fout_Bij_Versturen = 99
    End Enum

    Private m_connectionString As String

    ''' <summary>
    ''' Used for every database call. It must be set before the control loads at run time, because
    ''' the Load handler immediately calls GetFromDB.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_connectionString
        End Get
        Set(value As String)
            m_connectionString = value
        End Set
    End Property

    Public Property BlockSetDefault As Boolean = True

    ''' <summary>
    ''' Each read first re-syncs from the database, so callers get the live list, including cards
    ''' that another instance added or removed.
    ''' </summary>
    Public ReadOnly Property APKItems As BindingList(Of APKBarItem)
        Get
            GetFromDB()
            Return m_aPKItems
        End Get
    End Property

    ''' <summary>
    ''' Returns a new list, so adding to or removing from the result does not touch the control or
    ''' the database. Items in error (status 99) count as still to be reported.
    ''' </summary>
    Public ReadOnly Property APKItemsTeMelden As BindingList(Of APKBarItem)
        Get
            GetFromDB()
            Dim list As New BindingList(Of APKBarItem)
            For Each item In m_aPKItems
                If item.Status <> MultiAPKStatus.Verstuurd Then
                    list.Add(item)
                End If
            Next
            Return list
        End Get
    End Property

    ''' <summary>
    ''' Counts the same set of items that APKItemsTeMelden returns, after the same reload.
    ''' </summary>
    Public ReadOnly Property AantalNogTeMelden As Integer
        Get
            GetFromDB()
            Dim aantal As Integer = 0
            For Each item In m_aPKItems
                If item.Status <> MultiAPKStatus.Verstuurd Then
                    aantal += 1
                End If
            Next
            Return aantal
        End Get
    End Property

    ''' <summary>
    ''' For each item not yet sent, the inspector pass number comes first from the approval request,
    ''' then from the rejection request, then from the item's own Pasnummer. It is upper-cased, and
    ''' empty values and repeats are dropped. Two cards with "ab12" and "AB12" give the single entry
    ''' "AB12".
    ''' </summary>
    Public ReadOnly Property PasnummersTeMeldenItems As List(Of String)
        Get
            GetFromDB()
            Dim items As New List(Of String)
            For Each item In m_aPKItems
                If item.Status <> MultiAPKStatus.Verstuurd Then
                    Dim pasnummer As String = ""
                    If (item.DataAPKGoedkeur?.Aanvraag IsNot Nothing) Then
                        pasnummer = item.DataAPKGoedkeur.Aanvraag.PasnummerKeurmeester
                    Else
                        If (item.DataAPKAfkeur?.Aanvraag IsNot Nothing) Then
                            pasnummer = item.DataAPKAfkeur.Aanvraag.PasnummerKeurmeester
                        Else
                            pasnummer = item.Pasnummer
                        End If
                    End If

                    pasnummer = pasnummer.ToUpper()

                    If Not String.IsNullOrEmpty(pasnummer) Then
                        If Not items.Contains(pasnummer) Then
                            items.Add(pasnummer)
                        End If
                    End If
                End If
            Next

            Return items
        End Get
    End Property

    ''' <summary>
    ''' Matches the registration number without regard to case and returns Nothing when no card
    ''' matches.
    ''' </summary>
    Public Function FindItem(kenteken As String) As APKBarItem
        Return m_aPKItems.FirstOrDefault(Function(x) x.Kenteken.ToUpper = kenteken.ToUpper)
    End Function

    ''' <summary>
    ''' Removing the item raises BeforeRemove, whose handler deletes the matching APKMulti row.
    ''' </summary>
    Public Sub DeleteItem(ByRef item As APKBarItem)
        m_aPKItems.Remove(item)
    End Sub

    ''' <summary>
    ''' Acts on the focused card. With nothing focused, GetRow gives Nothing and no item is removed.
    ''' </summary>
    Public Sub DeleteSelected()
        Dim selItem As APKBarItem = LayoutView1.GetRow(LayoutView1.FocusedRowHandle)
        If selItem IsNot Nothing Then
            m_aPKItems.Remove(selItem)
        End If
    End Sub

    ''' <summary>
    ''' Walks the list backwards so that RemoveAt does not shift items that have not been visited
    ''' yet. Only cards whose status is neither unsent nor in error are removed. Passing False keeps
    ''' sent cards that still have a sample check.
    ''' </summary>
    Public Sub DeleteVerwerkte(Optional verwijderOokMetSteekproef As Boolean = True)

        For i As Integer = m_aPKItems.Count - 1 To 0 Step -1
            If m_aPKItems(i).Status <> MultiAPKStatus.Niet_Verstuurd AndAlso m_aPKItems(i).Status <> MultiAPKStatus.Fout_Bij_Versturen Then
                If Not m_aPKItems(i).Steekproef OrElse verwijderOokMetSteekproef Then
                    m_aPKItems.RemoveAt(i)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves the item as a change at index 0, which writes sort ID 0. FixDBSortID then rewrites
    ''' every sort ID from the item's real list position.
    ''' </summary>
    Public Sub UpdateItem(ByRef item As APKBarItem)
        StoreInDB(item, New ListChangedEventArgs(ListChangedType.ItemChanged, 0))
        FixDBSortID()
    End Sub

    ''' <summary>
    ''' Checks the approval request and then either overwrites the card with the same registration
    ''' number or appends a new one, saving it in either case. It returns False and shows a message
    ''' when a field is missing, the vehicle has already been reported, or the inspector already has
    ''' four pending approvals.
    ''' </summary>
    Public Function AddAPKGoedkeur(ByRef dataAPKGoedkeur As dataEKIAPK_MeldingGoedkeuringAPK,
                                   eigenaar As String,
                                   keurmeester As String,
                                   merk As String,
                                   type As String) As Boolean
        Dim valid As Boolean = True

        Dim apkItem As APKBarItem = Nothing
        ' Reloads first, so the duplicate and limit checks see cards that other instances have
        ' added.
        GetFromDB()

        With dataAPKGoedkeur.Aanvraag
            ' Registration numbers shorter than six characters are refused. The street of the
            ' sample-check address is also required, unlike in AddAPKAfkeur.
            If .Kenteken.Length < 6 Then valid = False

            If .KINummerMelding = "" Then valid = False
            If .Meldcode = "" Then valid = False
            If .PasnummerKeurmeester = "" Then valid = False
            If .PincodeKeurmeester = "" Then valid = False
            If .RDCNummer = "" Then valid = False

            If .AdresSteekproef.Straat = "" Then valid = False
        End With

        If valid Then

            For Each item As APKBarItem In m_aPKItems
                ' The match ignores case, so "ab-12-cd" updates an existing "AB-12-CD" card, and
                ' the Kenteken assignment below replaces it with the new spelling.
                If item.Kenteken.ToUpper = dataAPKGoedkeur.Aanvraag.Kenteken.ToUpper Then apkItem = item : Exit For
            Next

            If apkItem IsNot Nothing Then 'UPDATE ITEM

                ' A card that has already been reported cannot be replaced. Unsent cards and cards
                ' in error may be overwritten.
                If apkItem.Status = MultiAPKStatus.Verstuurd Then
                    EcMsgBox.Show("Dit voertuig is reeds afgemeld!", MsgBoxStyle.Information)
                    valid = False
                Else
                    'APK da's oké!
                    With apkItem
                        ' Every field is reset, including the sample time, error text and report,
                        ' so a card that was in error starts again as a fresh, unsent approval.
                        ' Any earlier rejection data is dropped.
                        .APKDatum = Nothing
                        .AutoMerk = merk
                        .AutoType = type
                        .EigenaarNaam = eigenaar
                        .Kenteken = dataAPKGoedkeur.Aanvraag.Kenteken
                        .KeurmeesterNaam = keurmeester
                        .Kilometerstand = dataAPKGoedkeur.Aanvraag.Tellerstand
                        .MeldDatumTijd = Nothing
                        .Pasnummer = dataAPKGoedkeur.Aanvraag.PasnummerKeurmeester
                        .QuarantaineTijd = Nothing
                        .Status = MultiAPKStatus.Niet_Verstuurd
                        .DataAPKGoedkeur = dataAPKGoedkeur
                        .DataAPKAfkeur = Nothing
                        .LastErrorMessage = Nothing
                        .APKRapport = Nothing
                    End With

                    ' Saved explicitly as a change at index 0. The FixDBSortID call that follows
                    ' corrects the sort ID to the card's list position.
                    StoreInDB(apkItem, New ListChangedEventArgs(ListChangedType.ItemChanged, 0))
                    FixDBSortID()

                End If
            Else 'NIEUW ITEM

                ' Only unsent approval cards for the same pass number count. With four such cards
                ' already queued, a fifth is refused; sent cards and cards in error do not use up
                ' the allowance.
                If GetAantalMeldingenVoorPasnummer(dataAPKGoedkeur.Aanvraag.PasnummerKeurmeester, True) >= 4 Then
                    EcMsgBox.Show("Er staan al 4 goedkeuringsmeldingen klaar voor deze keurmeester._Kies een andere keurmeester.", MsgBoxStyle.Information)
                    valid = False
                Else

                    apkItem = New APKBarItem

                    With apkItem
                        .APKDatum = Nothing
                        .AutoMerk = merk
                        .AutoType = type
                        .EigenaarNaam = eigenaar
                        .Kenteken = dataAPKGoedkeur.Aanvraag.Kenteken
                        .KeurmeesterNaam = keurmeester
                        .Kilometerstand = dataAPKGoedkeur.Aanvraag.Tellerstand
                        .MeldDatumTijd = Nothing
                        .Pasnummer = dataAPKGoedkeur.Aanvraag.PasnummerKeurmeester
                        .QuarantaineTijd = Nothing
                        .Status = MultiAPKStatus.Niet_Verstuurd
                        .DataAPKGoedkeur = dataAPKGoedkeur
                        .DataAPKAfkeur = Nothing
                        .LastErrorMessage = Nothing
                        .APKRapport = Nothing
                    End With
                    ' Adding the item to the list raises the list event, and it is then also saved
                    ' explicitly as ItemAdded. StoreInDB updates the existing row by registration
                    ' number, so both saves leave a single row.
                    m_aPKItems.Add(apkItem)
                    StoreInDB(apkItem, New ListChangedEventArgs(ListChangedType.ItemAdded, 0))
                    FixDBSortID()
                End If

            End If
        Else
            EcMsgBox.Show("De gegevens kunnen niet worden toegevoegd._Een of meer velden zijn niet of niet correct gevuld!", MsgBoxStyle.OkOnly)
        End If
        Return valid
    End Function

    ''' <summary>
    ''' Works like AddAPKGoedkeur for a rejection report. It does not require a sample-check street
    ''' and has no limit on pending rejections per inspector.
    ''' </summary>
    Public Function AddAPKAfkeur(ByRef dataAPKAfkeur As dataEKIAPK_MeldingAfkeuringAPK,
                                   eigenaar As String,
                                   keurmeester As String,
                                   merk As String,
                                   type As String) As Boolean
        Dim valid As Boolean = True

        Dim apkItem As APKBarItem = Nothing
        GetFromDB()

        With dataAPKAfkeur.Aanvraag
            If .Kenteken.Length < 6 Then valid = False

            If .KINummerMelding = "" Then valid = False
            If .Meldcode = "" Then valid = False
            If .PasnummerKeurmeester = "" Then valid = False
            If .PincodeKeurmeester = "" Then valid = False
            If .RDCNummer = "" Then valid = False
        End With

        If valid Then

            For Each item As APKBarItem In m_aPKItems
                If item.Kenteken.ToUpper = dataAPKAfkeur.Aanvraag.Kenteken.ToUpper Then apkItem = item : Exit For
            Next

            If apkItem IsNot Nothing Then 'UPDATE ITEM

                If apkItem.Status = MultiAPKStatus.Verstuurd Then
                    EcMsgBox.Show("Dit voertuig is reeds afgemeld!", MsgBoxStyle.Information)
                    valid = False
                Else
                    'APK da's oké!
                    With apkItem
                        .APKDatum = Nothing
                        .AutoMerk = merk
                        .AutoType = type
                        .EigenaarNaam = eigenaar
                        .Kenteken = dataAPKAfkeur.Aanvraag.Kenteken
                        .KeurmeesterNaam = keurmeester
                        .Kilometerstand = dataAPKAfkeur.Aanvraag.Tellerstand
                        .MeldDatumTijd = Nothing
                        .Pasnummer = dataAPKAfkeur.Aanvraag.PasnummerKeurmeester
                        .QuarantaineTijd = Nothing
                        .Status = MultiAPKStatus.Niet_Verstuurd
                        ' Clears any approval data, so a card holds only one kind of report at a
                        ' time. GetAantalMeldingenVoorPasnummer relies on this to tell the kinds
                        ' apart.
                        .DataAPKGoedkeur = Nothing
                        .DataAPKAfkeur = dataAPKAfkeur
                        .LastErrorMessage = Nothing
                        .APKRapport = Nothing
                    End With

                    StoreInDB(apkItem, New ListChangedEventArgs(ListChangedType.ItemChanged, 0))
                    FixDBSortID()

                End If
            Else 'NIEUW ITEM

                apkItem = New APKBarItem

                With apkItem
                    .APKDatum = Nothing
                    .AutoMerk = merk
                    .AutoType = type
                    .EigenaarNaam = eigenaar
                    .Kenteken = dataAPKAfkeur.Aanvraag.Kenteken
                    .KeurmeesterNaam = keurmeester
                    .Kilometerstand = dataAPKAfkeur.Aanvraag.Tellerstand
                    .MeldDatumTijd = Nothing
                    .Pasnummer = dataAPKAfkeur.Aanvraag.PasnummerKeurmeester
                    .QuarantaineTijd = Nothing
                    .Status = MultiAPKStatus.Niet_Verstuurd
                    .DataAPKGoedkeur = Nothing
                    .DataAPKAfkeur = dataAPKAfkeur
                    .LastErrorMessage = Nothing
                    .APKRapport = Nothing
                End With
                m_aPKItems.Add(apkItem)
                StoreInDB(apkItem, New ListChangedEventArgs(ListChangedType.ItemAdded, 0))
                FixDBSortID()

            End If
        Else
            EcMsgBox.Show("De gegevens kunnen niet worden toegevoegd._Een of meer velden zijn niet of niet correct gevuld!", MsgBoxStyle.OkOnly)
        End If
        Return valid
    End Function

    ''' <summary>
    ''' Counts only unsent cards for the given pass number, ignoring case. The flag chooses whether
    ''' cards holding approval data or cards holding rejection data are counted.
    ''' </summary>
    Private Function GetAantalMeldingenVoorPasnummer(pasnummer As String, getGoedkeuringen As Boolean) As Integer
        Dim aantal As Integer = 0
        For Each item As APKBarItem In m_aPKItems
            If item.Pasnummer.ToUpper = pasnummer.ToUpper Then
                If item.Status = MultiAPKStatus.Niet_Verstuurd Then
                    If getGoedkeuringen Then
                        If item.DataAPKGoedkeur IsNot Nothing Then aantal += 1
                    Else
                        If item.DataAPKAfkeur IsNot Nothing Then aantal += 1
                    End If
                End If
            End If
        Next
        Return aantal
    End Function

    ''' <summary>
    ''' The grid is bound even in the designer, but the database is read and the refresh timer
    ''' started only at run time.
    ''' </summary>
    Private Sub ucMultiAPKBar_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridControl1.DataSource = m_aPKItems
        If Not DesignMode Then
            GetFromDB()
            TimerRefresh.Enabled = True
        Else
            TimerRefresh.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Picks the card caption icon from Status, and for sent cards also from Steekproef. Unsent
    ''' cards and any unknown status get the plain blue icon.
    ''' </summary>
    Private Sub LayoutView1_CustomCardCaptionImage(sender As Object, e As DevExpress.XtraGrid.Views.Layout.Events.LayoutViewCardCaptionImageEventArgs) Handles LayoutView1.CustomCardCaptionImage
        Dim view As LayoutView = CType(sender, LayoutView)
        Dim itemStatus As MultiAPKStatus = view.GetRowCellValue(e.RowHandle, "Status")

        If itemStatus = MultiAPKStatus.Verstuurd Then
            If view.GetRowCellValue(e.RowHandle, "Steekproef") Then
                e.Image = My.Resources.ok_orange
            Else
                e.Image = My.Resources.ok
            End If
        ElseIf itemStatus = MultiAPKStatus.Fout_Bij_Versturen Then
            e.Image = My.Resources._error
        Else
            e.Image = My.Resources.nav_plain_blue
        End If

    End Sub

    ''' <summary>
    ''' Colors the card text red for a send error, orange for a sent card with a pending sample
    ''' check, and dark green for other sent cards. Unsent cards keep the default color.
    ''' </summary>
    Private Sub LayoutView1_CustomCardStyle(sender As Object, e As DevExpress.XtraGrid.Views.Layout.Events.LayoutViewCardStyleEventArgs) Handles LayoutView1.CustomCardStyle
        Dim view As LayoutView = CType(sender, LayoutView)
        If CInt(view.GetRowCellValue(e.RowHandle, "Status")) = MultiAPKStatus.Fout_Bij_Versturen Then
            e.Appearance.ForeColor = Color.Red
        ElseIf CInt(view.GetRowCellValue(e.RowHandle, "Status")) = MultiAPKStatus.Verstuurd Then
            If view.GetRowCellValue(e.RowHandle, "Steekproef") Then
                e.Appearance.ForeColor = Color.Orange
            Else
                e.Appearance.ForeColor = Color.DarkGreen
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before Clear empties the list, because DeleteAllInDB deletes one row for each item
    ''' still present.
    ''' </summary>
    Private Sub m_aPKItems_BeforeClear(sender As Object) Handles m_aPKItems.BeforeClear
        'Clear Items in DB
        DeleteAllInDB()
    End Sub
    ''' <summary>
    ''' The item is still in the list at e.NewIndex at this point, which lets its registration
    ''' number be looked up and passed on to StoreInDB.
    ''' </summary>
    Private Sub m_aPKItems_BeforeRemove(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles m_aPKItems.BeforeRemove
        'Remove Item from DB
        StoreInDB((sender(e.NewIndex)), e)
        FixDBSortID()
    End Sub

    Private Sub m_aPKItems_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles m_aPKItems.ListChanged
        ' Collapses every card except those in error or sent with a sample check, which stay
        ' expanded. The caption is redrawn so that the icon follows the new status.
        If e.ListChangedType = ListChangedType.ItemAdded OrElse e.ListChangedType = ListChangedType.ItemChanged OrElse e.ListChangedType = ListChangedType.ItemMoved Then
            'Do Visual stuff

            Dim collapsed As Boolean = True
            collapsed = True

            If CInt(LayoutView1.GetRowCellValue(e.NewIndex, "Status")) = MultiAPKStatus.Fout_Bij_Versturen Then
                collapsed = False
            ElseIf CInt(LayoutView1.GetRowCellValue(e.NewIndex, "Status")) = MultiAPKStatus.Verstuurd AndAlso LayoutView1.GetRowCellValue(e.NewIndex, "Steekproef") Then
                collapsed = False
            End If

            LayoutView1.SetCardCollapsed(e.NewIndex, collapsed)
            LayoutView1.InvalidateCardCaption(e.NewIndex)

            'Save Item to DB

            StoreInDB((sender(e.NewIndex)), e)
            FixDBSortID()

        End If
    End Sub

    ''' <summary>
    ''' Gives each APKMulti row the position of its card in the in-memory list. For a list [B, A],
    ''' B's row gets 0 and A's row gets 1. Rows with no matching card keep their old sort ID, and
    ''' the registration match is case-sensitive. The timer is stopped during the write so that a
    ''' tick cannot start a reload halfway through.
    ''' </summary>
    Private Sub FixDBSortID()
        If Not m_ReadingFromDB Then

            TimerRefresh.Enabled = False

            Using conn As New ExtSqlConnection(m_connectionString)
                conn.BeginTransaction()
                Dim eds As ExtDataSet = New ExtSqlCommand(conn, "Select * FROM APKMulti").GetExtDataSet
                Dim sortID As Integer = 0
                For Each item As APKBarItem In m_aPKItems
                    For Each row As DataRow In eds.Tables(0).Rows
                        If row("apkm_KentekenVerkort").ToString = item.Kenteken Then
                            row("apkm_SortID") = sortID
                            Exit For
                        End If
                    Next
                    sortID += 1
                Next
                eds.Update()
                conn.CommitTransaction()
            End Using
            TimerRefresh.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Queries the database directly instead of the list, so it also shows deletions made by other
    ''' instances since the last reload.
    ''' </summary>
    Public Function CheckItemExists(kenteken As String) As Boolean

        Dim sqlCom As New ExtSqlCommand("Select * FROM APKMulti WHERE apkm_KentekenVerkort = @kenteken", False, m_connectionString)
        sqlCom.AddSqlParameter("@kenteken", kenteken)
        Dim dataTable As DataTable = sqlCom.GetDataTable

        Return dataTable.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Brings the list into line with APKMulti in three steps. First it collects rows whose
    ''' registration number has no card yet. Then it removes cards that have no row. Finally it
    ''' appends the new cards in sort-ID order. Cards that already exist keep their in-memory values
    ''' and are not refreshed from their rows.
    ''' </summary>
    Public Sub GetFromDB()
        m_ReadingFromDB = True
        TimerRefresh.Enabled = False

        Try
        Dim sqlCommand As New ExtSqlCommand("Select * FROM APKMulti ORDER BY apkm_SortID", False, m_connectionString)
        Dim dataTable As DataTable = sqlCommand.GetDataTable

        Dim tempList As New BindingList(Of APKBarItem)

        ' Captured before any removal, so that focus can be moved to the first card if the focused
        ' card disappears.
        Dim focusedItem As APKBarItem = LayoutView1.GetFocusedRow

        For Each row As DataRow In dataTable.Rows
            'Create items & add
            Dim contains As Boolean = False
            For Each item As APKBarItem In m_aPKItems
                If row("apkm_KentekenVerkort").ToString = item.Kenteken Then
                    contains = True
                    Exit For
                End If
            Next

            If Not contains Then
                Dim tempItem As APKBarItem = New APKBarItem

                With tempItem
                    If row("apkm_APKDatum") Is DBNull.Value Then
                        .APKDatum = Nothing
                    Else
                        ' Columns that are NULL map to Date Nothing, which the grid shows as blank
                        ' and which StoreInDB turns back into NULL.
                        .APKDatum = CDate(row("apkm_APKDatum"))
                    End If

                    If row("apkm_MeldDatumTijd") Is DBNull.Value Then
                        .MeldDatumTijd = Nothing
                    Else
                        .MeldDatumTijd = CDate(row("apkm_MeldDatumTijd"))
                    End If

                    If row("apkm_QuarantaineTijd") Is DBNull.Value Then
                        .QuarantaineTijd = Nothing
                    Else
                        .QuarantaineTijd = CDate(row("apkm_QuarantaineTijd"))
                    End If

                    .APKRapport = Nothing
                    .AutoMerk = CStr(row("apkm_Automerk"))
                    .AutoType = CStr(row("apkm_Autotype"))
                    .EigenaarNaam = CStr(row("apkm_EigenaarNaam"))
                    .Kenteken = row("apkm_KentekenVerkort").ToString
                    .KeurmeesterNaam = CStr(row("apkm_KeurmeesterNaam"))
                    .Kilometerstand = CInt(row("apkm_Tellerstand"))
                    .LastErrorMessage = CStr(row("apkm_LastErrorMessage"))
                    .Pasnummer = CStr(row("apkm_KeurmeesterPasnr"))
                    ' The stored number is converted straight to the enum, so values outside the
                    ' enum come through unchanged and show as "Onbekend".
                    .Status = CInt(row("apkm_Status"))

                    If row("apkm_DataAfkeur") Is DBNull.Value Then
                        .DataAPKAfkeur = Nothing
                    Else
                        ' The report request is stored as XML text and turned back into its typed
                        ' object here. StoreInDB writes it with the matching ToXml.
                        .DataAPKAfkeur = IxnotiaXmlConvertor.FromXml(row("apkm_DataAfkeur").ToString, GetType(dataEKIAPK_MeldingAfkeuringAPK))
                    End If

                    If row("apkm_DataGoedkeur") Is DBNull.Value Then
                        .DataAPKGoedkeur = Nothing
                    Else
                        .DataAPKGoedkeur = IxnotiaXmlConvertor.FromXml(row("apkm_DataGoedkeur").ToString, GetType(dataEKIAPK_MeldingGoedkeuringAPK))
                    End If

                End With
                tempList.Add(tempItem)
            End If
        Next

        GridControl1.SuspendLayout()
        ' Walks backwards so that RemoveAt does not skip the card after one that was removed.
        For i As Integer = m_aPKItems.Count - 1 To 0 Step -1
            Dim contains As Boolean = False
            Dim singleItem As APKBarItem = m_aPKItems(i)
            For Each row In dataTable.Rows
                If row("apkm_KentekenVerkort").ToString = singleItem.Kenteken Then
                    contains = True
                End If
            Next
            If Not contains Then
                m_aPKItems.RemoveAt(i)
            End If
        Next

        For Each item In tempList
            m_aPKItems.Add(item)
        Next

        If Not m_aPKItems.Contains(focusedItem) Then
            LayoutView1.FocusedRowHandle = 0
        End If

        GridControl1.ResumeLayout()
        ' Runs while m_ReadingFromDB is still set, so the call returns without writing.
        FixDBSortID()

        Finally
            ' Runs even when the query or conversion throws, so the timer restarts and later edits
            ' are saved again.
            TimerRefresh.Enabled = True

            m_ReadingFromDB = False
        End Try
    End Sub

    ''' <summary>
    ''' Writes one card's row inside its own transaction. Add, move and change events insert the row
    ''' or update the existing row with the same registration number, and the event's NewIndex
    ''' becomes the sort ID. A delete event removes the row. Any other event type writes nothing.
    ''' </summary>
    Private Sub StoreInDB(ByRef item As APKBarItem, e As ListChangedEventArgs)
        If Not m_ReadingFromDB Then
            TimerRefresh.Enabled = False

            Using connection As New ExtSqlConnection(m_connectionString)
                connection.BeginTransaction()

                Dim i As Integer

                Select Case e.ListChangedType

                    ' The ByRef item is only read here, never reassigned.
                    Case ListChangedType.ItemAdded, ListChangedType.ItemMoved, ListChangedType.ItemChanged
                        i = e.NewIndex

                        Dim sqlCommand1 As New ExtSqlCommand(connection, "Select * FROM APKMulti WHERE apkm_KentekenVerkort = @kenteken")
                        sqlCommand1.AddSqlParameter("kenteken", item.Kenteken)
                        Dim eds As ExtDataSet = sqlCommand1.GetExtDataSet
                        Dim rw As DataRow

                        If eds.Tables(0).Rows.Count >= 1 Then
                            rw = eds.Tables(0).Rows(0)
                        Else
                            ' A row that does not exist yet is created detached and attached just
                            ' before Update, so that Update inserts it.
                            rw = eds.Tables(0).NewRow
                        End If

                        rw("apkm_KentekenVerkort") = item.Kenteken
                        rw("apkm_SortID") = i
                        rw("apkm_Status") = item.Status
                        rw("apkm_Automerk") = item.AutoMerk
                        rw("apkm_Autotype") = item.AutoType
                        rw("apkm_EigenaarNaam") = item.EigenaarNaam
                        rw("apkm_KeurmeesterNaam") = item.KeurmeesterNaam
                        rw("apkm_KeurmeesterPasnr") = item.Pasnummer

                        ' Date Nothing is the sentinel for "not set" and is stored as NULL.
                        If item.APKDatum = Nothing Then
                            rw("apkm_APKDatum") = DBNull.Value
                        Else
                            rw("apkm_APKDatum") = item.APKDatum
                        End If

                        If item.MeldDatumTijd = Nothing Then
                            rw("apkm_MeldDatumTijd") = DBNull.Value
                        Else
                            rw("apkm_MeldDatumTijd") = item.MeldDatumTijd
                        End If

                        If item.QuarantaineTijd = Nothing Then
                            rw("apkm_QuarantaineTijd") = DBNull.Value
                        Else
                            ' Only the time of day is kept, placed on the date of the save. A
                            ' quarantine time of 14:30 saved today is stored as today at 14:30.
                            rw("apkm_QuarantaineTijd") = Now.Date.Add(item.QuarantaineTijd.TimeOfDay)
                        End If

                        rw("apkm_Tellerstand") = item.Kilometerstand

                        If item.DataAPKGoedkeur Is Nothing Then
                            rw("apkm_DataGoedkeur") = DBNull.Value
                        Else
                            rw("apkm_DataGoedkeur") = IxnotiaXmlConvertor.ToXml(item.DataAPKGoedkeur)
                        End If

                        If item.DataAPKAfkeur Is Nothing Then
                            rw("apkm_DataAfkeur") = DBNull.Value
                        Else
                            rw("apkm_DataAfkeur") = IxnotiaXmlConvertor.ToXml(item.DataAPKAfkeur)
                        End If

                        ' The column is written as an empty string rather than NULL, so
                        ' GetFromDB's CStr read always finds text.
                        rw("apkm_LastErrorMessage") = IIf(item.LastErrorMessage Is Nothing, "", item.LastErrorMessage)

                        If rw.RowState = DataRowState.Detached Then eds.Tables(0).Rows.Add(rw)

                        eds.Update()

                    Case ListChangedType.ItemDeleted

                        Dim sqlCommand1 As New ExtSqlCommand(connection, "DELETE FROM APKMulti WHERE apkm_KentekenVerkort = @kenteken")
                        sqlCommand1.AddSqlParameter("kenteken", item.Kenteken)
                        sqlCommand1.ExecuteNonQuery()

                End Select

                connection.CommitTransaction()
            End Using
            TimerRefresh.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes, in one transaction, the rows of only the cards currently in the list. Rows added by
    ''' another instance since the last reload stay in the table.
    ''' </summary>
    Private Sub DeleteAllInDB()
        TimerRefresh.Enabled = False
        Using connection As New ExtSqlConnection(m_connectionString)
            connection.BeginTransaction()
            For Each item As APKBarItem In m_aPKItems
                Dim sqlCommand1 As New ExtSqlCommand(connection, "DELETE FROM APKMulti WHERE apkm_KentekenVerkort = @kenteken")
                sqlCommand1.AddSqlParameter("kenteken", item.Kenteken)
                sqlCommand1.ExecuteNonQuery()
            Next
            connection.CommitTransaction()
        End Using
        TimerRefresh.Enabled = True
    End Sub

#Region "Colums"


    ''' <summary>
    ''' Date columns holding Date Nothing are shown blank instead of as the minimum date.
    ''' </summary>
    Private Sub LayoutView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles LayoutView1.CustomColumnDisplayText
        If e.Column.ColumnType Is GetType(Date) Then
            If CDate(e.Value) = Nothing Then
                e.DisplayText = ""
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Draws the sample-check text in red when a check is active, and the status text in red when
    ''' sending failed.
    ''' </summary>
    Private Sub LayoutView1_CustomFieldValueStyle(sender As Object, e As DevExpress.XtraGrid.Views.Layout.Events.LayoutViewFieldValueStyleEventArgs) Handles LayoutView1.CustomFieldValueStyle
        Dim view As LayoutView = TryCast(sender, LayoutView)
        If e.Column.FieldName = "SteekproefText" Then
            If view.GetRowCellValue(e.RowHandle, "Steekproef") Then
                e.Appearance.ForeColor = Color.Red
            End If
        End If

        If e.Column.FieldName = "StatusText" Then
            If CInt(view.GetRowCellValue(e.RowHandle, "Status")) = MultiAPKStatus.Fout_Bij_Versturen Then
                e.Appearance.ForeColor = Color.Red
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clear raises BeforeClear, which deletes every listed card's row, including unsent ones,
    ''' after the user confirms.
    ''' </summary>
    Private Sub btnWisAlles_Click(sender As Object, e As EventArgs) Handles btnWisAlles.Click
        If EcMsgBox.Show("Weet u zeker dat u alle opgeslagen meldingen wilt wissen?__Dit is inclusief de nog niet gemelde voertuigen!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            m_aPKItems.Clear()
        End If
    End Sub

    Private Sub btnWisAfgemeld_Click(sender As Object, e As EventArgs) Handles btnWisAfgemeld.Click
        If EcMsgBox.Show("Weet u zeker dat u alle afgemelde voertuigen wilt wissen?__Dit is inclusief voertuigen waarop een steekproef van toepassing is!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            ' Uses the default argument, so sent cards with a sample check are removed too, as the
            ' confirmation text says.
            DeleteVerwerkte()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the focused card with the one above it through the indexer, which raises list change
    ''' events that save both positions. The idx &gt; 0 test also rules out -1 when no card is
    ''' focused.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        Dim selItem As APKBarItem = LayoutView1.GetRow(LayoutView1.FocusedRowHandle)
        Dim idx As Integer = m_aPKItems.IndexOf(selItem)
        If (idx > 0) Then
            Dim tmpItem As APKBarItem = m_aPKItems(idx - 1)
            m_aPKItems(idx - 1) = m_aPKItems(idx)
            m_aPKItems(idx) = tmpItem
        End If
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        Dim selItem As APKBarItem = LayoutView1.GetRow(LayoutView1.FocusedRowHandle)
        Dim idx As Integer = m_aPKItems.IndexOf(selItem)
        ' The last item cannot move further down, and idx is -1 when nothing is focused.
        If (idx >= 0 AndAlso idx < m_aPKItems.Count - 1) Then
            Dim tmpItem As APKBarItem = m_aPKItems(idx + 1)
            m_aPKItems(idx + 1) = m_aPKItems(idx)
            m_aPKItems(idx) = tmpItem
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If EcMsgBox.Show("Weet u zeker dat u het geselecteerde voertuig wilt verwijderen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            DeleteSelected()
        End If
    End Sub

    ''' <summary>
    ''' Builds the tooltip for the card under the mouse from its status text. For a card in error,
    ''' the last error message is added when it is not empty.
    ''' </summary>
    Private Sub ToolTipController1_GetActiveObjectInfo(sender As Object, e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = Me.GridControl1.GetViewAt(GridControl1.PointToClient(MousePosition))
        If view Is Nothing Then Exit Sub
        Dim info As DevExpress.XtraGrid.Views.Layout.ViewInfo.LayoutViewHitInfo = view.CalcHitInfo(GridControl1.PointToClient(MousePosition))
        If info.InCard Then
            Dim ttText As String = "Dubbelklik op de titel om de APK gegevens aan te passen." & vbCrLf & vbCrLf _
                                 & "Status: " & LayoutView1.GetRowCellValue(info.HitCard.RowHandle, "StatusText").ToString

            If CInt(LayoutView1.GetRowCellValue(info.HitCard.RowHandle, "Status")) = MultiAPKStatus.Fout_Bij_Versturen Then
                Dim errText As String = ""
                If LayoutView1.GetRowCellValue(info.HitCard.RowHandle, "LastErrorMessage") Is Nothing Then
                    errText = ""
                Else
                    errText = LayoutView1.GetRowCellValue(info.HitCard.RowHandle, "LastErrorMessage").ToString
                End If

                If errText <> Nothing AndAlso errText <> "" Then ttText &= vbCrLf & vbCrLf & errText
            End If

            Dim info1 As New DevExpress.Utils.ToolTipControlInfo(e.SelectedControl, ttText)

            e.Info = info1
        End If
    End Sub

    ''' <summary>
    ''' Raised with the focused card after a double-click on its caption, once CheckItemExists has
    ''' confirmed the row still exists.
    ''' </summary>
    Public Event _ItemSelected(ByRef item As APKBarItem)

    ''' <summary>
    ''' Reacts only to double-clicks on a card caption. If the card's row has gone from the
    ''' database, the list is reloaded so that the card disappears, and the user is told why.
    ''' </summary>
    Private Sub LayoutView1_DoubleClick(sender As Object, e As EventArgs) Handles LayoutView1.DoubleClick
        Dim view As LayoutView = CType(sender, LayoutView)
        If view IsNot Nothing AndAlso view.CalcHitInfo(view.GridControl.PointToClient(MousePosition)).InCardCaption Then
            Dim item As APKBarItem = LayoutView1.GetRow(LayoutView1.FocusedRowHandle)
            If item IsNot Nothing AndAlso CheckItemExists(item.Kenteken) Then
                RaiseEvent _ItemSelected(LayoutView1.GetRow(LayoutView1.FocusedRowHandle))
            Else
                GetFromDB()
                EcMsgBox.Show("Het kenteken is niet gevonden in de database.__Mogelijk is het kenteken afgemeld of verwijdert_in een andere instantie van Easy-work.", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped during the reload so that ticks cannot overlap. Reloads are skipped
    ''' while the grid is hidden or unbound.
    ''' </summary>
    Private Sub TimerRefresh_Tick(sender As Object, e As EventArgs) Handles TimerRefresh.Tick
        TimerRefresh.Enabled = False
        If GridControl1.Visible AndAlso GridControl1.DataSource IsNot Nothing Then GetFromDB()
        TimerRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebinding the same list when the grid is enabled again makes it re-read all rows and redraw
    ''' its cards.
    ''' </summary>
    Private Sub GridControl1_EnabledChanged(sender As Object, e As EventArgs) Handles GridControl1.EnabledChanged
        If GridControl1.Enabled Then
            GridControl1.DataSource = Nothing
            GridControl1.DataSource = m_aPKItems
        End If
    End Sub

    ''' <summary>
    ''' Manual reload, giving the same sync as a timer tick but running even when the grid is
    ''' hidden.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        GetFromDB()
    End Sub

End Class
