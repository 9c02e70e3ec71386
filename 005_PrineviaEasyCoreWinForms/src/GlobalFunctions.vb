' Shared helpers for WinForms screens built on DevExpress editors. They switch a control's layout
' and painting off and back on, walk control trees by reflection or recursion, find an ancestor or
' descendant of a given type, and fill lookup, checked list and combo editors from tables, enums
' or item lists. Most fill helpers follow one order: set the display and value members, rebuild
' the columns, bind the data, cap the dropdown at 15 rows, then best-fit the popup. The
' design-mode answer is computed once and cached in a shared field that SuspendRedraw and
' ResumeRedraw consult, so those two are used as a pair on the same control. The remaining helpers
' count data source records, compare values, build tooltips and locate the focused or active
' control.
Imports Prinevia.EasyCore.WinForms.EasyControls

' This module consists of global functions that can be used in windows forms projects.
''' <summary>
''' Shared helpers that act on controls, so call them on the thread that owns those controls.
''' </summary>
Public Class GlobalFunctions

#Region "WinAPI"

    ''' <summary>
    ''' Matches the signature of FocusControlInvoked, so FocusControl can queue that method through
    ''' BeginInvoke with both controls as arguments.
    ''' </summary>
    Private Delegate Sub FocusControlDelegate(ByVal parentControl As Control, ByVal focusControl As Control)
    ''' <summary>
    ''' WM_SETREDRAW: a zero wParam stops the window from repainting, and a nonzero wParam allows
    ''' repainting again.
    ''' </summary>
    Private Const WM_SETREDRAW = &HB
    ''' <summary>
    ''' Win32 SendMessage from user32, used here only to send WM_SETREDRAW to a control's handle;
    ''' the call returns after the window has processed the message.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' Returns the handle of the window that has keyboard focus in the calling thread's message
    ''' queue, or zero when there is none; GetFocusedControl maps it back to a Control.
    ''' </summary>
    Private Declare Auto Function GetFocus Lib "user32.dll" () As IntPtr

    ''' <summary>
    ''' Freezes layout and painting of a control before bulk changes; pair each call with
    ''' ResumeRedraw on the same control. Nothing happens in design mode or when the control's Name
    ''' is empty, and ResumeRedraw makes the same two checks.
    ''' </summary>
    Public Shared Sub SuspendRedraw(ByVal control As Control)
        ' The control must not be Nothing, because Name is read directly here.
        If IsDesignMode() = False AndAlso control.Name <> "" Then
            Dim isLoading As Boolean = False
            ' Only execute this CODE when the variable IsLoading Is an property of the Control and it has the value "true".
            Dim pInfo = control.GetType().GetProperty("IsLoading")
            ' A public IsLoading property is read by reflection when the control has one. When it
            ' returns True, layout is still suspended but the redraw message is skipped, so such a
            ' control keeps painting. The value passes through CBool, so a property that cannot
            ' convert to Boolean throws.
            If pInfo IsNot Nothing Then isLoading = CBool(pInfo.GetValue(control, Nothing))

            ' First Suspend the layoytLayout Event in the Controls
            control.SuspendLayout()
            ' Then Suspend the Redraw Event

            If isLoading = False Then
                ' Reading Handle creates the window handle if none exists yet, so the disposed
                ' check keeps a disposed control's handle from being touched.
                If control?.IsDisposed = False Then
                    ' A zero wParam turns painting off, and the window stays unpainted until
                    ' ResumeRedraw sends a nonzero wParam.
                    SendMessage(control.Handle, WM_SETREDRAW, New IntPtr(0), IntPtr.Zero)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes SuspendRedraw: it re-enables painting, resumes layout and forces an immediate
    ''' repaint. It does nothing in design mode, for a disposed control or for an empty Name.
    ''' </summary>
    Public Shared Sub ResumeRedraw(ByVal control As Control)
        If IsDesignMode() = False AndAlso control.IsDisposed = False AndAlso control.Name <> "" Then
            Dim isLoading As Boolean = False
            ' Only execute this CODE when the variable IsLoading Is an property of the Control and it has the value "true".
            Dim pInfo = control.GetType().GetProperty("IsLoading")
            ' IsLoading is read again rather than remembered from SuspendRedraw, so the redraw
            ' message is sent or skipped according to its value at this moment.
            If pInfo IsNot Nothing Then isLoading = CBool(pInfo.GetValue(control, Nothing))
            '* Only execute this CODE when the variable IsLoading Is an property of the Control
            If isLoading = False Then
                ' Any nonzero wParam enables painting, and -1 is passed here. Re-enabling does not
                ' repaint by itself, so Refresh follows below.
                SendMessage(control.Handle, WM_SETREDRAW, New IntPtr(-1), IntPtr.Zero)
            End If
            ' Runs the pending layout pass that the SuspendLayout call in SuspendRedraw held back.
            control.ResumeLayout()
            ' Refresh invalidates the control and its children and paints them synchronously, so
            ' changes made while painting was off appear at once.
            control.Refresh()
        End If
    End Sub

#End Region

#Region "Default settings XPoint"

    ' SetDefault is a module wide that it doesn't call from within the Designer.
    ' It is executed after all the Designer stuff has been completed.
    Public Shared Sub SetDefaultsForChildControls(ByVal parent As Control)
        ' Walks the child controls depth first. Each child's SetDefault is invoked first, then its
        ' own children are visited unless it has a BlockSetDefault property that is True. The
        ' parent passed in never gets SetDefault itself; only its descendants do.
        For Each ctrl As Control In parent.Controls
            ' Child control has a method SetDefaults, call it
            Dim m As System.Reflection.MethodInfo = ctrl.GetType().GetMethod("SetDefault")
            ' Invoke passes no arguments, so a SetDefault found here must take no parameters.
            If m IsNot Nothing Then
                m.Invoke(ctrl, Nothing)
            End If
            ' Does the child control itself have children that need defaults set?
            If ctrl.HasChildren = True Then
                ' Repeat recursive function to set defaults for sub children if BlockSetDefault = false

                Dim pInfo = ctrl.GetType().GetProperty("BlockSetDefault")
                ' A child whose BlockSetDefault is True still had its own SetDefault called above,
                ' but its descendants are skipped; a child without the property is always
                ' descended into.
                If pInfo IsNot Nothing Then
                    If CBool(pInfo.GetValue(ctrl, Nothing)) = False Then
                        SetDefaultsForChildControls(ctrl)
                    End If
                Else
                    SetDefaultsForChildControls(ctrl)
                End If
            End If
        Next
    End Sub


#End Region

#Region "App Config"
    ''' <summary>
    ''' Get setting value from the APP.Config file of the Exe-file that invokes the DLL-method.
    ''' </summary>
    ''' <param name="settingName">SettingsName of the Setting in App.config.</param>
    ''' <returns></returns>
    Public Shared Function GetSettingValueFromAppConfigForDLL(ByVal settingName As String) As String
        ' Opens the configuration of the running executable, not of this library's assembly, so
        ' the setting must be declared in the host application's applicationSettings group.
        Dim mySettings = DirectCast(System.Configuration.ConfigurationManager.OpenExeConfiguration(
            System.Configuration.ConfigurationUserLevel.None).
                GetSectionGroup("applicationSettings"), System.Configuration.ApplicationSettingsGroup)


        ' Only the first section in the applicationSettings group is searched. A missing group or
        ' an unknown setting name ends in NullReferenceException. InnerXml returns raw markup, so
        ' a character such as & stays escaped as &amp;.
        Return DirectCast(mySettings.Sections(0), System.Configuration.ClientSettingsSection).Settings.Get(settingName).Value.ValueXml.InnerXml
    End Function

#End Region

#Region "Recursive functions for getting all child controls"
    ''' <summary>
    ''' Recursive function that gets all child controls of the parentControl.
    ''' </summary>
    ''' <param name="parentControl"></param>
    ''' <returns></returns>
    Public Shared Function GetListOfAllChildControls(ByRef parentControl As Control,
                                                     Optional ByVal excludeContainerControls As Boolean = False,
                                                     Optional ByRef controlList As List(Of Control) = Nothing) As List(Of Control)

        ' Only the outermost call creates the list. Recursive calls receive it ByRef and append to
        ' it, so the result holds descendants in depth-first order, each parent before its own
        ' children.
        If controlList Is Nothing Then
            controlList = New System.Collections.Generic.List(Of Control)
        End If

        For Each ctrl As Control In parentControl.Controls
            ' With exclusion on, ScrollableControl descendants such as Panel, UserControl and
            ' Form, together with TableLayoutPanel and ucCollapsibleSummaryGroup, are left out of
            ' the list, but their children are still walked below. With exclusion off, every
            ' control is added.
            If excludeContainerControls AndAlso TypeOf ctrl Is System.Windows.Forms.ScrollableControl Then
            Else
                If excludeContainerControls AndAlso TypeOf ctrl Is System.Windows.Forms.TableLayoutPanel Then
                Else
                    If excludeContainerControls AndAlso TypeOf ctrl Is ucCollapsibleSummaryGroup Then
                    Else
                        controlList.Add(ctrl)
                    End If
                End If
            End If

            ' Does the child control itself have children?
            If ctrl.HasChildren = True Then
                ' Repeat recursive function to collect the sub children
                GetListOfAllChildControls(ctrl, excludeContainerControls, controlList)
            End If
        Next

        ' When the caller passes a list, this is that same instance, now extended.
        Return controlList
    End Function
#End Region

#Region "Design mode"
    ''' <summary>
    ''' Caches the design-mode answer for the whole process after the first IsDesignMode call;
    ''' Nothing means it has not been computed yet.
    ''' </summary>
    Private Shared m_IsDesignMode As Boolean?
    ''' <summary>
    ''' Check Whether or not the application is in designmode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsDesignMode() As Boolean

        ' LicenseManager.UsageMode is checked first; when it reports runtime, a process named
        ' devenv also counts as design mode.
        If Not m_IsDesignMode.HasValue Then
            m_IsDesignMode = ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime

            If m_IsDesignMode.Value = False Then
                ' Extra check for some third-party components
                Using currentProcess = Process.GetCurrentProcess() ' SLOW
                    If Not currentProcess Is Nothing Then
                        ' Lower-casing and trimming make the name comparison case-insensitive, so
                        ' "DevEnv" also matches.
                        If currentProcess.ProcessName.ToLower().Trim = "devenv" Then
                            m_IsDesignMode = True
                        End If
                        currentProcess.Dispose()
                    End If
                End Using
            End If
        End If

        ' Later calls return the cached value without rechecking, so the first answer holds for
        ' the rest of the process.
        Return m_IsDesignMode.Value
    End Function
#End Region

#Region "FillData"

#Region "CheckedListBoxControls"
    ''' <summary>
    ''' Binds a sorted copy of the table to the checked list. A table that is Nothing or has no rows
    ''' leaves the control untouched, including any earlier data source.
    ''' </summary>
    Public Shared Sub CheckedListboxPopulateFromTable(ByRef checkedListBoxControl As Prinevia.EasyCore.WinForms.EasyControls.CheckedListBoxControl _
                                           , ByVal table As System.Data.DataTable, ByVal displayField As String, ByVal valueField As String, ByVal sortField As String, ByVal checkedField As String)
        If table IsNot Nothing AndAlso table.Rows.Count <> 0 Then
            ' Rows are ordered by the values in the sortField column and copied into a new
            ' DataTable, so the control is bound to the copy and not to the caller's table.
            Dim tableSorted As System.Data.DataTable = (From row In table Order By row(sortField)).CopyToDataTable
            checkedListBoxControl.DataSource = tableSorted

            ''Display members voor de listbox control gebruiken.
            checkedListBoxControl.DisplayMember = displayField
            checkedListBoxControl.ValueMember = valueField
            ' CheckMember names the column that holds each item's checked state.
            checkedListBoxControl.CheckMember = checkedField


        End If


    End Sub

#End Region
#Region "LookUpEdit"
    ''' <summary>
    ''' Copies the items into a new BindingList in argument order; with no arguments the list is
    ''' empty.
    ''' </summary>
    Public Shared Function LookUpPropertyListFill(Of t)(ByVal ParamArray items As EcPropertyItem(Of t)()) As System.ComponentModel.BindingList(Of EcPropertyItem(Of t))

        Dim bindingList As New System.ComponentModel.BindingList(Of EcPropertyItem(Of t))
        For Each item As EcPropertyItem(Of t) In items
            bindingList.Add(item)
        Next

        Return bindingList

    End Function
    ''' <summary>
    '''   Populate the Look-Up edit from an enum type.
    ''' </summary>
    ''' <param name="lookUpEditProperties"></param>    
    ''' <remarks></remarks>
    Public Shared Sub LookUpPropertyListPopulateFromEnum(ByRef lookUpEditProperties As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, ByVal enumType As Type, Optional ByVal showValueMember As Boolean = False)

        ' Fills a lookup repository item with one row per enum member. Description is the member
        ' name with underscores turned into spaces, and Value is its value as an Integer; a member
        ' Not_Set = 3 becomes ("Not Set", 3). A repository item or enum type that is Nothing
        ' leaves everything unchanged.
        If lookUpEditProperties IsNot Nothing Then
            If enumType IsNot Nothing Then


                Dim bindingList As New System.ComponentModel.BindingList(Of EcPropertyItem(Of Integer))

                ' GetValues lists members in order of their underlying value. Aliases that share
                ' one value each produce a row, and those rows show the same text.
                Dim tmp As Array = [Enum].GetValues(enumType)
                For i As Int32 = 0 To tmp.Length - 1
                    bindingList.Add(New EcPropertyItem(Of Integer)(tmp(i).ToString.Replace("_", " "), tmp(i)))
                Next

                lookUpEditProperties.DisplayMember = "Description"
                lookUpEditProperties.ValueMember = "Value"
                ' Columns are cleared first so repeated calls don't stack columns. The Value
                ' column, when shown, is added before Description and so comes first in the
                ' collection.
                lookUpEditProperties.Columns.Clear()
                If showValueMember Then
                    lookUpEditProperties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Waarde"))
                    lookUpEditProperties.ShowHeader = True
                    lookUpEditProperties.ShowLines = True

                Else
                    lookUpEditProperties.ShowHeader = False
                    lookUpEditProperties.ShowLines = False
                End If

                ' zet de kolommen op Description en Value.
                lookUpEditProperties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Omschrijving"))

                lookUpEditProperties.DataSource = bindingList

                ' The dropdown shows as many rows as there are items, up to 15: 4 members give 4
                ' rows, 40 members give 15.
                If bindingList.Count < 15 Then
                    lookUpEditProperties.DropDownRows = bindingList.Count
                Else
                    lookUpEditProperties.DropDownRows = 15
                End If

                ' Best fit measures only as many rows as the dropdown shows, and the popup is
                ' resized to fit the result.
                lookUpEditProperties.BestFitRowCount = lookUpEditProperties.DropDownRows
                lookUpEditProperties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

                ' No keyboard shortcut is assigned as the close-up key.
                lookUpEditProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Shortcut.None)

                ' PopupWidth starts small at 20. BestFit comes last, after the columns and data
                ' source are in place, so it can measure the bound rows.
                lookUpEditProperties.PopupWidth = 20
                lookUpEditProperties.BestFit()

            End If
        End If
    End Sub


    ''' <summary>
    ''' Populate the Look-Up edit from an enum type.
    ''' </summary>
    ''' <param name="repositoryItemLookUpEdit"></param>    
    ''' <remarks></remarks>
    Public Shared Sub LookUpPropertyListPopulateFromEnum(Of enumType)(ByRef repositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, Optional ByVal showValueMember As Boolean = False)

        ' Generic variant: each item carries the value as enumType itself instead of an Integer. A
        ' type argument that is not an enum reaches Enum.GetValues, which throws
        ' ArgumentException.
        If repositoryItemLookUpEdit IsNot Nothing Then


            Dim bindingList As New System.ComponentModel.BindingList(Of EcPropertyItem(Of enumType))

            Dim tmp As Array = [Enum].GetValues(GetType(enumType))
            For i As Int32 = 0 To tmp.Length - 1
                ' CType unboxes each array element into enumType; the Description text follows the
                ' same underscore-to-space rule as the Integer overload.
                bindingList.Add(New EcPropertyItem(Of enumType)(tmp(i).ToString.Replace("_", " "), CType(tmp(i), enumType)))
            Next

            repositoryItemLookUpEdit.DisplayMember = "Description"
            repositoryItemLookUpEdit.ValueMember = "Value"
            repositoryItemLookUpEdit.Columns.Clear()
            If showValueMember Then
                repositoryItemLookUpEdit.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Waarde"))
                repositoryItemLookUpEdit.ShowHeader = True
                repositoryItemLookUpEdit.ShowLines = True

            Else
                repositoryItemLookUpEdit.ShowHeader = False
                repositoryItemLookUpEdit.ShowLines = False
            End If

            ' zet de kolommen op Description en Value.
            repositoryItemLookUpEdit.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Omschrijving"))

            ' The column, row-cap and best-fit steps below repeat the Integer overload, so the two
            ' overloads should be changed together.
            repositoryItemLookUpEdit.DataSource = bindingList

            If bindingList.Count < 15 Then
                repositoryItemLookUpEdit.DropDownRows = bindingList.Count
            Else
                repositoryItemLookUpEdit.DropDownRows = 15
            End If

            repositoryItemLookUpEdit.BestFitRowCount = repositoryItemLookUpEdit.DropDownRows
            repositoryItemLookUpEdit.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

            repositoryItemLookUpEdit.CloseUpKey = New DevExpress.Utils.KeyShortcut(Shortcut.None)

            repositoryItemLookUpEdit.PopupWidth = 20
            repositoryItemLookUpEdit.BestFit()


        End If
    End Sub
    ''' <summary>
    '''   Populate the Look-Up edit from an enum type.
    ''' </summary>
    ''' <param name="lookUpEdit"></param>    
    ''' <remarks></remarks>
    Public Shared Sub LookUpPropertyListPopulateFromEnum(Of enumType)(ByRef lookUpEdit As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit, Optional ByVal showValueMember As Boolean = False)

        ' Works on lookUpEdit.Properties, the repository item the editor owns, so the steps below
        ' change the editor in place. The body repeats the generic repository overload.
        If lookUpEdit IsNot Nothing Then
            If lookUpEdit.Properties IsNot Nothing Then
                Dim repositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = lookUpEdit.Properties

                Dim bindingList As New System.ComponentModel.BindingList(Of EcPropertyItem(Of enumType))

                Dim tmp As Array = [Enum].GetValues(GetType(enumType))
                For i As Int32 = 0 To tmp.Length - 1
                    bindingList.Add(New EcPropertyItem(Of enumType)(tmp(i).ToString.Replace("_", " "), CType(tmp(i), enumType)))
                Next

                repositoryItemLookUpEdit.DisplayMember = "Description"
                repositoryItemLookUpEdit.ValueMember = "Value"
                repositoryItemLookUpEdit.Columns.Clear()
                If showValueMember Then
                    repositoryItemLookUpEdit.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Waarde"))
                    repositoryItemLookUpEdit.ShowHeader = True
                    repositoryItemLookUpEdit.ShowLines = True

                Else
                    repositoryItemLookUpEdit.ShowHeader = False
                    repositoryItemLookUpEdit.ShowLines = False
                End If

                ' zet de kolommen op Description en Value.
                repositoryItemLookUpEdit.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Omschrijving"))

                repositoryItemLookUpEdit.DataSource = bindingList

                If bindingList.Count < 15 Then
                    repositoryItemLookUpEdit.DropDownRows = bindingList.Count
                Else
                    repositoryItemLookUpEdit.DropDownRows = 15
                End If

                repositoryItemLookUpEdit.BestFitRowCount = repositoryItemLookUpEdit.DropDownRows
                repositoryItemLookUpEdit.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

                repositoryItemLookUpEdit.CloseUpKey = New DevExpress.Utils.KeyShortcut(Shortcut.None)

                repositoryItemLookUpEdit.PopupWidth = 20
                repositoryItemLookUpEdit.BestFit()

            End If

        End If
    End Sub

    ''' <summary>
    '''   Populate the Look-Up edit from an enum type.
    ''' </summary>
    ''' <param name="lookUpEdit"></param>    
    ''' <remarks></remarks>
    Public Shared Sub LookUpPropertyListPopulateFromEnum(ByRef lookUpEdit As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit, ByVal enumType As Type, Optional ByVal showValueMember As Boolean = False)
        ' Hands off to the Type-based repository overload; lookUpEdit must not be Nothing, because
        ' Properties is read before any check.
        Dim repositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = lookUpEdit.Properties
        LookUpPropertyListPopulateFromEnum(repositoryItemLookUpEdit, enumType, showValueMember)
    End Sub


    ''' <summary>
    ''' Populate LookupEdit with [Type]EcPropertyItem.
    ''' </summary>
    ''' <param name="lookUpEdit"></param>
    ''' <param name="showValueMember">If if false then the value column is set to invisible.</param>
    ''' <param name="items"></param>
    ''' <remarks></remarks>
    Public Shared Sub LookUpPropertyListPopultate(Of t)(ByRef lookUpEdit As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit, ByVal showValueMember As Boolean, ByVal ParamArray items As EcPropertyItem(Of t)())

        ' Items keep argument order. Description and Value are bound by name, so EcPropertyItem
        ' must expose public properties with those names.
        Dim bindingList As System.ComponentModel.BindingList(Of EcPropertyItem(Of t)) = LookUpPropertyListFill(items)
        lookUpEdit.Properties.DisplayMember = "Description"
        lookUpEdit.Properties.ValueMember = "Value"
        lookUpEdit.Properties.Columns.Clear()
        If showValueMember Then
            lookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Waarde"))
            lookUpEdit.Properties.ShowHeader = True
            lookUpEdit.Properties.ShowLines = True

        Else
            lookUpEdit.Properties.ShowHeader = False
            lookUpEdit.Properties.ShowLines = False
        End If

        ' zet de kolommen op Description en Value.
        lookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Omschrijving"))

        lookUpEdit.Properties.DataSource = bindingList

        If bindingList.Count < 15 Then
            lookUpEdit.Properties.DropDownRows = bindingList.Count
        Else
            lookUpEdit.Properties.DropDownRows = 15
        End If

        lookUpEdit.Properties.BestFitRowCount = lookUpEdit.Properties.DropDownRows
        lookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

        lookUpEdit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Shortcut.None)

        lookUpEdit.Properties.PopupWidth = 20
        lookUpEdit.Properties.BestFit()

    End Sub

    ''' <summary>
    ''' Table variant: displayField and valueField name DataTable columns and also serve as the
    ''' lookup's column field names. A table that is Nothing or has no rows leaves the editor as it
    ''' was, and the caller's table itself is bound, not a copy.
    ''' </summary>
    Public Shared Sub LookUpPropertyListPopultateFromTable(ByRef lookUpEdit As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit,
                                                           ByVal showValueMember As Boolean, ByVal table As DataTable, ByVal displayField As String, ByVal valueField As String)
        If table IsNot Nothing AndAlso table.Rows.Count <> 0 Then
            lookUpEdit.Properties.DisplayMember = displayField
            lookUpEdit.Properties.ValueMember = valueField
            lookUpEdit.Properties.Columns.Clear()
            If showValueMember Then
                lookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(valueField, "Waarde"))
                lookUpEdit.Properties.ShowHeader = True
                lookUpEdit.Properties.ShowLines = True

            Else
                lookUpEdit.Properties.ShowHeader = False
                lookUpEdit.Properties.ShowLines = False
            End If

            ' zet de kolommen op Description en Value.
            lookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(displayField, "Omschrijving"))

            lookUpEdit.Properties.DataSource = table

            ' The row cap counts table rows: 7 rows give 7 dropdown rows, and 20 rows give 15.
            If table.Rows.Count < 15 Then
                lookUpEdit.Properties.DropDownRows = table.Rows.Count
            Else
                lookUpEdit.Properties.DropDownRows = 15
            End If

            lookUpEdit.Properties.BestFitRowCount = lookUpEdit.Properties.DropDownRows
            lookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

            lookUpEdit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Shortcut.None)

            lookUpEdit.Properties.PopupWidth = 20
            lookUpEdit.Properties.BestFit()
        End If


    End Sub
    ''' <summary>
    ''' List variant for any item type: displayMember and valueMember name properties of t. The
    ''' BindingList constructor wraps items without copying it, so later changes made directly to
    ''' items change the editor's source without raising list-change notifications. Passing Nothing
    ''' for items throws.
    ''' </summary>
    Public Shared Sub LookUpPropertyListPopulate(Of t)(ByRef lookUpEdit As Prinevia.EasyCore.WinForms.EasyControls.LookUpEdit,
                                                       ByVal displayMember As String, ByVal valueMember As String, ByVal showValueMember As Boolean, ByVal items As Generic.List(Of t))

        Dim bindingList As System.ComponentModel.BindingList(Of t) = New System.ComponentModel.BindingList(Of t)(items)

        lookUpEdit.Properties.DisplayMember = displayMember
        lookUpEdit.Properties.ValueMember = valueMember
        lookUpEdit.Properties.Columns.Clear()
        If showValueMember Then
            lookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(valueMember, "Waarde"))
            lookUpEdit.Properties.ShowHeader = True
            lookUpEdit.Properties.ShowLines = True

        Else
            lookUpEdit.Properties.ShowHeader = False
            lookUpEdit.Properties.ShowLines = False
        End If

        ' zet de kolommen op Description en Value.
        lookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(displayMember, "Omschrijving"))

        lookUpEdit.Properties.DataSource = bindingList

        If bindingList.Count < 15 Then
            lookUpEdit.Properties.DropDownRows = bindingList.Count
        Else
            lookUpEdit.Properties.DropDownRows = 15
        End If

        lookUpEdit.Properties.BestFitRowCount = lookUpEdit.Properties.DropDownRows
        lookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

        lookUpEdit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Shortcut.None)

        lookUpEdit.Properties.PopupWidth = 20

        ' Header and footer are hidden after the column setup, so ShowHeader ends up False here
        ' even when showValueMember set it to True above.
        lookUpEdit.Properties.ShowFooter = False
        lookUpEdit.Properties.ShowHeader = False


        lookUpEdit.Properties.BestFit()

    End Sub

#End Region

#Region "Populate comboboxeditproperites"
    ''' <summary>
    ''' Replaces the editor's items with one unchecked, enabled item per argument, in argument
    ''' order.
    ''' </summary>
    Public Shared Sub CheckedComboBoxEditPropertyListPopultate(Of t)(ByRef checkedComboBoxEdit As Prinevia.EasyCore.WinForms.EasyControls.CheckedComboBoxEdit, ByVal ParamArray items As EcPropertyItem(Of t)())

        ' Clearing first means items from earlier calls are gone before the new ones are added.
        checkedComboBoxEdit.Properties.Items.Clear()

        For Each item As EcPropertyItem(Of t) In items
            Dim chxItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem = New DevExpress.XtraEditors.Controls.CheckedListBoxItem

            chxItem.CheckState = CheckState.Unchecked
            chxItem.Description = item.Description
            chxItem.Enabled = True
            chxItem.Value = item.Value

            checkedComboBoxEdit.Properties.Items.Add(chxItem)
        Next
        ' Unlike the lookup helpers, the dropdown gets one extra row below 15 items: 5 items give
        ' 6 rows, 14 items give 15, and 15 or more give 15.
        If items.Count < 15 Then
            checkedComboBoxEdit.Properties.DropDownRows = items.Count + 1
        Else
            checkedComboBoxEdit.Properties.DropDownRows = 15
        End If
    End Sub
    Public Shared Sub CheckedComboBoxEditListPopulateFromEnum(ByRef checkedComboBoxEdit As Prinevia.EasyCore.WinForms.EasyControls.CheckedComboBoxEdit, ByVal enumType As System.Type)
        ' Keeps value order by passing False for sortedByDescription.
        CheckedComboBoxEditListPopulateFromEnum(checkedComboBoxEdit, enumType, False)
    End Sub
    Public Shared Sub CheckedComboBoxEditListPopulateFromEnum(ByRef checkedComboBoxEdit As Prinevia.EasyCore.WinForms.EasyControls.CheckedComboBoxEdit, ByVal enumType As System.Type, ByVal sortedByDescription As Boolean)

        If checkedComboBoxEdit IsNot Nothing Then
            If enumType IsNot Nothing Then
                ' Builds the same Description and Value pairs as the lookup enum helpers, then
                ' passes them to CheckedComboBoxEditPropertyListPopultate as an array. A control
                ' or enum type that is Nothing leaves everything unchanged.
                Dim bindingList As New System.ComponentModel.BindingList(Of EcPropertyItem(Of Integer))
                Dim tmp As Array = [Enum].GetValues(enumType)
                For i As Int32 = 0 To tmp.Length - 1
                    bindingList.Add(New EcPropertyItem(Of Integer)(tmp(i).ToString.Replace("_", " "), tmp(i)))
                Next


                If sortedByDescription Then
                    ' Order By sorts on the display text using the default string comparison.
                    ' Members Zeta = 1 and Alpha = 2 come out as Alpha, Zeta, while the other
                    ' branch keeps value order, Zeta, Alpha.
                    CheckedComboBoxEditPropertyListPopultate(checkedComboBoxEdit, ((From x As EcPropertyItem(Of Integer) In bindingList Order By x.Description).ToList).ToArray)
                Else
                    CheckedComboBoxEditPropertyListPopultate(checkedComboBoxEdit, (From x As EcPropertyItem(Of Integer) In bindingList).ToArray)
                End If


            End If
        End If

    End Sub
    ''' <summary>
    ''' Replaces the combo items with the given objects, in argument order, and sizes the dropdown
    ''' from their count.
    ''' </summary>
    Public Shared Sub ComboBoxEditPropertyListPopultate(ByRef comboBoxEdit As Prinevia.EasyCore.WinForms.EasyControls.ComboBoxEdit, ByVal ParamArray items As Object())

        Dim comboboxItems As DevExpress.XtraEditors.Controls.ComboBoxItemCollection = comboBoxEdit.Properties.Items
        ' Clear runs before BeginUpdate, then the adds are batched between BeginUpdate and
        ' EndUpdate. Finally ensures EndUpdate runs even if an Add throws, so the collection is
        ' not left in update mode.
        comboboxItems.Clear()
        comboboxItems.BeginUpdate()
        Try
            For Each item In items
                comboboxItems.Add(item)
            Next
        Finally
            comboboxItems.EndUpdate()
        End Try

        ' The same one-extra-row rule as the checked combo applies: 3 items give 4 rows, and 15 or
        ' more give 15.
        If items.Count < 15 Then
            comboBoxEdit.Properties.DropDownRows = items.Count + 1
        Else
            comboBoxEdit.Properties.DropDownRows = 15
        End If
    End Sub

#End Region

#End Region

#Region "Focus"
    ''' <summary>
    ''' BeginInvoke queues the focus call on parentControl's UI thread and returns at once, so focus
    ''' moves only after the current message has been handled. parentControl needs a created handle,
    ''' or BeginInvoke throws.
    ''' </summary>
    Public Shared Sub FocusControl(ByVal parentControl As Control, ByVal focusControl As Control)
        parentControl.BeginInvoke(New FocusControlDelegate(AddressOf FocusControlInvoked), parentControl, focusControl)
    End Sub
    ''' <summary>
    ''' Runs on the UI thread when the queued message is processed.
    ''' </summary>
    Private Shared Sub FocusControlInvoked(ByVal parentControl As Control, ByVal focusControl As Control)
        focusControl.Focus()
    End Sub
#End Region

#Region "Parent form"


    ''' <summary>
    ''' Returns the last visible form in Application.OpenForms, skipping the DevExpress tooltip
    ''' windows that are listed there too. Returns Nothing when no form qualifies.
    ''' </summary>
    Public Shared Function GetGlobalParentForm() As Form

        Dim globalParentForm As Form = Nothing
        If Application.OpenForms IsNot Nothing AndAlso Application.OpenForms.Count > 0 Then

            ' Counting down from the end means the form latest in the collection is preferred.
            For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1

                If TypeOf (Application.OpenForms.Item(i)) Is DevExpress.Utils.SuperToolTipWindow OrElse TypeOf (Application.OpenForms.Item(i)) Is DevExpress.Utils.Win.ToolTipControllerVistaWindow Then
                    ' Do nothing
                Else
                    If Application.OpenForms.Item(i).Visible Then
                        globalParentForm = Application.OpenForms.Item(i)
                        Exit For
                    End If
                End If
            Next
        End If
        Return globalParentForm

    End Function
    ''' <summary>
    ''' Climbs Parent links to the first Form ancestor. If ctrl is Nothing, has no parent, or the
    ''' chain ends without a Form, GetGlobalParentForm supplies the last visible open form instead,
    ''' and that form need not contain ctrl.
    ''' </summary>
    Public Shared Function GetParentForm(ByVal ctrl As Control) As Form
        If ctrl IsNot Nothing AndAlso ctrl.Parent IsNot Nothing Then
            If TypeOf ctrl.Parent Is Form Then
                Return CType(ctrl.Parent, Form)
            Else
                Return GetParentForm(ctrl.Parent)
            End If
        Else
            Return GetGlobalParentForm()
        End If
    End Function
    ''' <summary>
    ''' Performs the same upward walk but stops at the nearest UcBaseFunctionkeysDevX ancestor, and
    ''' returns Nothing instead of falling back. ctrl itself is not tested, only its ancestors.
    ''' </summary>
    Public Shared Function GetParentModule(ByVal ctrl As Control) As UcBaseFunctionkeysDevX
        If ctrl IsNot Nothing AndAlso ctrl.Parent IsNot Nothing Then
            If TypeOf ctrl.Parent Is UcBaseFunctionkeysDevX Then
                Return CType(ctrl.Parent, UcBaseFunctionkeysDevX)
            Else
                Return GetParentModule(ctrl.Parent)
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The first loop checks the direct children only, so a match there beats any deeper one; the
    ''' control passed in is not tested itself.
    ''' </summary>
    Public Shared Function GetFirstChildUCBFModule(ByVal control As Control) As UcBaseFunctionkeysDevX
        Dim childModule As UcBaseFunctionkeysDevX
        For Each child As Object In control.Controls
            If TypeOf child Is UcBaseFunctionkeysDevX Then
                childModule = CType(child, UcBaseFunctionkeysDevX)
                Return childModule
            End If
        Next

        childModule = Nothing
        ' The second loop recurses child by child, so a match under an earlier child wins over one
        ' under a later child, even when the later match is shallower.
        For Each child As Control In control.Controls
            If child.HasChildren Then
                childModule = GetFirstChildUCBFModule(child)
                If childModule IsNot Nothing Then
                    Return childModule
                End If
            End If
        Next

        Return Nothing
    End Function
#End Region

#Region "Focus"
    ''' <summary>
    ''' Moves focus to the first focusable child of baseControl in TabIndex order and reports
    ''' whether it did. With tabStopOnly, children whose TabStop is False are passed over. With
    ''' nested, a child that has children is not focused itself; its children are searched instead,
    ''' depth first. A disabled baseControl returns False at once.
    ''' </summary>
    Public Shared Function SelectNextControlEx(ByVal baseControl As Control, tabStopOnly As Boolean, nested As Boolean) As Boolean
        Dim result = False

        If baseControl IsNot Nothing AndAlso baseControl.Enabled = True Then
            ' Sorting by TabIndex puts the children in tab order, and ties keep their Controls
            ' collection order because OrderBy is stable.
            Dim controls = baseControl.Controls.Cast(Of Control)().OrderBy(Function(ctrl) ctrl.TabIndex).ToList()
            For Each ctrl As Control In controls

                If ctrl.CanSelect OrElse ctrl.CanFocus Then
                    If _
                            Not tabStopOnly OrElse
                            CTypeDynamic(ctrl, ctrl.GetType()).TabStop Then
                        If Not nested OrElse Not ctrl.HasChildren Then

                            ' Focus is preferred, and Select is the fallback for controls that can
                            ' be selected but not focused.
                            If ctrl.CanFocus Then
                                ctrl.Focus()
                            ElseIf ctrl.CanSelect Then
                                ctrl.Select()
                            End If

                            result = True
                            Exit For
                        End If
                    End If
                End If

                ' Example: with nested on, a panel at TabIndex 0 holding a text box, followed by a
                ' button at TabIndex 1, gives focus to the text box, because the panel's subtree
                ' is searched before the button is reached.
                If nested AndAlso ctrl.HasChildren Then
                    If SelectNextControlEx(ctrl, tabStopOnly, nested) Then
                        result = True
                        Exit For
                    End If
                End If
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the first focusable UcBaseFunctionkeysDevX among baseControl's children in TabIndex
    ''' order. With nested, each child's subtree is searched before the next sibling, and a match is
    ''' returned without looking inside it.
    ''' </summary>
    Public Shared Function GetNextUcBaseFunctionkeysDevX(ByVal baseControl As Control, nested As Boolean) As UcBaseFunctionkeysDevX
        Dim controls = baseControl.Controls.Cast(Of Control)().OrderBy(Function(ctrl) ctrl.TabIndex).ToList()
        For Each ctrl As Control In controls
            If ctrl.CanFocus AndAlso TypeOf ctrl Is UcBaseFunctionkeysDevX Then
                Return DirectCast(ctrl, UcBaseFunctionkeysDevX)
            End If

            If nested AndAlso ctrl.HasChildren Then
                Dim ucBaseFunctionkeysDevXFound = GetNextUcBaseFunctionkeysDevX(ctrl, nested)
                If ucBaseFunctionkeysDevXFound IsNot Nothing Then
                    Return ucBaseFunctionkeysDevXFound
                End If
            End If
        Next
        Return Nothing
    End Function


#End Region

#Region "Datasource, DataTable and Dataset"
    ''' <summary>
    ''' Anything below one counts as empty, so unknown data source types, which count as -1, are
    ''' also reported as empty.
    ''' </summary>
    Public Shared Function DataSourceIsEmpty(datasource As Object) As Boolean
        Return DataSourceRecordCount(datasource) < 1
    End Function


    ''' <summary>
    ''' Counts the records of an IBindingList, a DataTable or a DataSet's first table. Nothing gives
    ''' 0, while a DataSet without tables or any other type gives -1, so callers can tell unknown
    ''' from empty. A DataView is an IBindingList and is counted by its visible rows.
    ''' </summary>
    Public Shared Function DataSourceRecordCount(datasource As Object) As Int32
        If datasource Is Nothing Then
            Return 0
        ElseIf TypeOf datasource Is System.ComponentModel.IBindingList Then
            Return CType(datasource, ComponentModel.IBindingList).Count
        ElseIf TypeOf datasource Is DataTable Then
            Return CType(datasource, DataTable).Rows.Count
        ElseIf TypeOf datasource Is DataSet Then
            If CType(datasource, DataSet).Tables.Count > 0 Then
                Return DataSourceRecordCount(CType(datasource, DataSet).Tables.Item(0))
            Else
                Return -1
            End If
        Else
            Return -1
        End If
    End Function
#End Region

#Region "Compare"
    ''' <summary>
    ''' Treats Nothing, DBNull, the empty string and numeric values that are zero after CLng as
    ''' empty. Numeric strings count too: "0" is empty and "12" is not, and 0.4 counts as empty
    ''' because CLng rounds it to 0.
    ''' </summary>
    Public Shared Function IsZeroOrEmpty(value As Object) As Boolean
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then
            If Not IsNumeric(value) OrElse CLng(value) <> 0 Then
                If Not (TypeOf value Is String AndAlso String.IsNullOrEmpty(CStr(value))) Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when Object.Equals already holds and both values are Nothing, a value
    ''' type, or strings. Nothing and Nothing give True, and 5 and 5 give True. 5 and 5L give False,
    ''' because Object.Equals treats the boxed Integer and Long as different types. Equal instances
    ''' of any other reference type also give False.
    ''' </summary>
    Public Shared Function IsEqualValue(value1 As Object, value2 As Object) As Boolean
        If Object.Equals(value1, value2) Then
            If value1 Is Nothing OrElse value2 Is Nothing Then
                Return True
            ElseIf value1.GetType().IsValueType Then
                Return Object.Equals(value1, value2)
            ElseIf TypeOf value1 Is String Then
                Return CStr(value1) = CStr(value2)
            End If
        End If
        Return False
    End Function


#End Region

#Region "SuperTip"
    ''' <summary>
    ''' Builds a tooltip of up to three parts: a title, a separator only when both title and content
    ''' are present, and then the content. With both empty, the tooltip has no items.
    ''' </summary>
    Public Shared Function CreateSuperTip(ByVal title As String, Optional ByVal content As String = "") As DevExpress.Utils.SuperToolTip
        Dim superTip As New DevExpress.Utils.SuperToolTip()
        If Not String.IsNullOrEmpty(title) Then
            superTip.Items.Add(New DevExpress.Utils.ToolTipTitleItem With {.Text = title})
            If Not String.IsNullOrEmpty(content) Then
                superTip.Items.Add(New DevExpress.Utils.ToolTipSeparatorItem())
            End If
        End If
        If Not String.IsNullOrEmpty(content) Then
            superTip.Items.Add(New DevExpress.Utils.ToolTipItem With {.Text = content})
        End If
        Return superTip
    End Function
#End Region

#Region "Control related"
    ''' <summary>
    ''' The ScrollableControl test matches any control derived from it, such as Panel, UserControl
    ''' and Form, in addition to the types named explicitly.
    ''' </summary>
    Public Shared Function IsExcludedContainerControl(ctrl As Control) As Boolean
        Return TypeOf ctrl Is UcBaseFunctionkeysDevX OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.GroupControl OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.PanelControl OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.TableLayoutPanel OrElse
                TypeOf ctrl Is ucCollapsibleGroupPanel OrElse TypeOf ctrl Is ucCollapsibleSummaryGroup OrElse
                TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.FlowLayoutPanel OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.TabControl OrElse
                TypeOf ctrl Is System.Windows.Forms.ScrollableControl OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.BackstageViewControl OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.ScrollView OrElse
                TypeOf ctrl Is DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    End Function

    ''' <summary>
    ''' Follows ActiveControl links down through nested container controls and returns the active
    ''' control of the deepest one; a form whose active UserControl has an active TextBox yields the
    ''' TextBox. A basectrl that is not an IContainerControl makes the CType throw
    ''' InvalidCastException, and a container with no active control gives Nothing.
    ''' </summary>
    Public Shared Function GetTopMostActiveControl(basectrl As Control) As Control
        ' # See help for remarks in this function. # '
        If TypeOf basectrl Is IContainerControl AndAlso CType(basectrl, IContainerControl).ActiveControl IsNot Nothing AndAlso TypeOf (CType(basectrl, IContainerControl).ActiveControl) Is IContainerControl Then
            Return GetTopMostActiveControl(CType(basectrl, IContainerControl).ActiveControl)
        Else
            Return CType(basectrl, IContainerControl)?.ActiveControl
        End If
    End Function

    ''' <summary>
    ''' Maps the Win32 focus handle back to a Control. Returns Nothing when no window of this thread
    ''' has focus or when the handle belongs to no Control in this process.
    ''' </summary>
    Public Shared Function GetFocusedControl() As Control
        Dim focusedControl As Control = Nothing
        Dim focusedHandle As IntPtr = GetFocus()
        If focusedHandle <> IntPtr.Zero Then focusedControl = Control.FromHandle(focusedHandle)

        Return focusedControl
    End Function

    ''' <summary>
    ''' When control is a direct child of a DevExpress BaseEdit, the editor is returned instead. Any
    ''' other control, and Nothing, come back unchanged.
    ''' </summary>
    Public Shared Function GetBaseControl(ByVal control As Control) As Control
        If TypeOf control?.Parent Is DevExpress.XtraEditors.BaseEdit Then Return control.Parent
        Return control
    End Function

#End Region

End Class
