' Maintenance form for field types. Load checks the context, fills the list from
' EcFieldType.GetAll and fills the enum combo boxes. The selected list item becomes the binding
' source's data, which the editors work on. Changing the selection while the bound type has
' unsaved changes asks whether to save, discard or cancel. The m_isBinding flag mutes that handler
' while code sets the selection itself. F9 saves the bound type and F4 closes the form.
Imports Prinevia.Common, Prinevia.EasyCore.WinForms.EasyControls, Prinevia.EasyCore.WinForms.EasyControls.EcGlobals

Public Class FrmOnderhoudEcFieldType

    Public ReadOnly Property CurrentFieldType() As EcFieldType
        Get
            ' Yields Nothing until a field type is bound, or when the binding source holds some
            ' other object.
            If Not EcFieldTypeBindingSource.DataSource Is Nothing AndAlso TypeOf EcFieldTypeBindingSource.DataSource Is EcFieldType Then
                Return CType(EcFieldTypeBindingSource.DataSource, EcFieldType)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property IsFieldTypeChanged() As Boolean
        Get
            If Not EcFieldTypeBindingSource.DataSource Is Nothing AndAlso TypeOf EcFieldTypeBindingSource.DataSource Is EcFieldType Then
                ' False when nothing is bound, so both the F9 save and the selection prompt are
                ' skipped.
                Return CType(EcFieldTypeBindingSource.DataSource, EcFieldType).Changed
            Else
                Return False
            End If
        End Get
    End Property

    Private Sub FrmOnderhoudEcFieldType__FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As System.Windows.Forms.Control) Handles Me._FunctietoetsIngedrukt
        ' F4 closes at once, while F9 saves only when the bound type reports changes.
        If functietoets = UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug Then
            Me.Close()
        End If
        If functietoets = UcFunctieToetsen.FunctionButton.FunctionKeys.F9_Opslaan Then
            If Me.IsFieldTypeChanged Then
                If Not Me.CurrentFieldType Is Nothing Then
                    Me.CurrentFieldType.Save(Me.Context)
                    EcMsgBox.Show("Wijzigingen bewaard.")
                End If
            End If
        End If
    End Sub

    Private Sub FrmOnderhoudEcFieldType__SetFunctietoetsenVoorControl(ByVal control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        ' The control argument is not used, so every control gets the same two keys.
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, String.Empty, True, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F9_Opslaan, String.Empty, True, False, Nothing)
    End Sub

    Private Sub FrmOnderhoudEcFieldType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' GetAll and Save both take the context, so the form closes before any binding when it is
        ' missing.
        If Me.Context Is Nothing Then
            EcMsgBox.Show("Context is niet gezet!", Microsoft.VisualBasic.MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If
        Me.BindControls()
    End Sub

    Private Sub lstFieldTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFieldTypes.SelectedIndexChanged
        ' Skipped while BindTypes or the cancel branch below sets the selection from code.
        If Not m_isBinding Then
            If Me.IsFieldTypeChanged Then
                Dim result As MsgBoxResult = EcMsgBox.Show("Wilt u de wijzigingen opslaan?", Microsoft.VisualBasic.MsgBoxStyle.YesNoCancel)
                If result = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    If Not Me.CurrentFieldType Is Nothing Then
                        Me.CurrentFieldType.Save(Me.Context)
                    End If
                ElseIf result = Microsoft.VisualBasic.MsgBoxResult.Cancel Then
                    ' Cancel puts the old type back as the selection, and the flag keeps that from
                    ' raising this prompt again.
                    m_isBinding = True
                    lstFieldTypes.SelectedItem = Me.CurrentFieldType
                    m_isBinding = False
                    Exit Sub
                Else
                    ' Answering No reloads the list from the store, dropping the
                    ' unsaved edits.
                    Me.BindTypes()
                End If
            End If
            ' Reached after Yes, No or when nothing changed, so the editors follow the new
            ' selection.
            EcFieldTypeBindingSource.DataSource = lstFieldTypes.SelectedItem
        End If
    End Sub
#Region " databinding "
    Private Sub BindControls()
        Me.BindTypes()
        ' BindControls runs only from Load, so each enum's values are added once.
        Me.CboTextStyle.Properties.Items.AddRange([Enum].GetValues(GetType(EcTextStyle)))
        Me.CboDataType.Properties.Items.AddRange([Enum].GetValues(GetType(System.TypeCode)))
        Me.CboAlignment.Properties.Items.AddRange([Enum].GetValues(GetType(System.Windows.Forms.HorizontalAlignment)))
    End Sub
    Private m_isBinding As Boolean
    Private m_lstFieldTypesSelectedIndex As Integer = -1
    Private Sub BindTypes()
        m_isBinding = True
        ' A reload keeps the current index: index 3 of 5 stays 3, and -1 becomes 0 when items
        ' exist. If the list shrinks to 2, index 3 fails the check and the binding source is left
        ' as it was.
        m_lstFieldTypesSelectedIndex = lstFieldTypes.SelectedIndex
        lstFieldTypes.DataSource = EcFieldType.GetAll(Me.Context)
        If m_lstFieldTypesSelectedIndex = -1 And lstFieldTypes.ItemCount > 0 Then
            m_lstFieldTypesSelectedIndex = 0
        End If
        If lstFieldTypes.ItemCount > m_lstFieldTypesSelectedIndex Then
            lstFieldTypes.SelectedIndex = m_lstFieldTypesSelectedIndex
            EcFieldTypeBindingSource.DataSource = lstFieldTypes.SelectedItem
        End If
        m_isBinding = False
    End Sub
#End Region
End Class
