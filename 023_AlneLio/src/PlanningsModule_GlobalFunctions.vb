' Copies settings found by table and field name in a JalvoVio Constants set onto one form control:
' format, style, filter, limits and default value for text boxes, format and default for combo
' boxes, default for checkboxes, and any non-empty description as the label.
Imports JalvoVio
Imports A_Controls_Net

Module PlanningsModule_GlobalFunctions

    ''' <summary>
    ''' Only the three control types below are changed, and any other control is left as it is. The
    ''' lookup key is the control's own DataTableName and DataFieldName.
    ''' </summary>
    Sub FillConstants(ByRef Constants As JalvoVio.Constants, ByRef Control As Control)
        Dim l_Constant As JalvoVio.Constants.Constant
        l_Constant = New JalvoVio.Constants.Constant
        If TypeOf Control Is A_TextV3 Then
            Dim ControlObj As A_TextV3
            ControlObj = Control
            ' When GetConstant finds no match, the control keeps all its current settings.
            If Constants.GetConstant(ControlObj.DataTableName, ControlObj.DataFieldName, l_Constant) = True Then
                ControlObj.FormatString = l_Constant.FormatString
                ControlObj.ControlStyle = l_Constant.TextStyle
                ControlObj.FilterString = l_Constant.CustomFilterString
                ControlObj.FilterStringMode = Enums.FilterStringModes.UserControl
                ControlObj.MinValue = l_Constant.MinValue
                ControlObj.MaxValue = l_Constant.MaxValue
                ControlObj.UseMinMax = l_Constant.UseMinMaxValues
                ControlObj.MaxLength = l_Constant.MaxLength
                ' The mask is emptied whenever a constant is found, so a mask set earlier on the
                ' control does not survive.
                ControlObj.MaskString = ""
                ControlObj.Value = l_Constant.DefaultValue
                ' An empty description leaves the control's existing label in place.
                If l_Constant.Omschrijving <> "" Then
                    ControlObj.LabelText = l_Constant.Omschrijving
                End If
            End If
            ControlObj = Nothing
        ElseIf TypeOf Control Is A_ComboBox Then
            Dim ControlObj As A_ComboBox
            ControlObj = Control
            If Constants.GetConstant(ControlObj.DataTableName, ControlObj.DataFieldName, l_Constant) Then
                ControlObj.FormatString = l_Constant.FormatString
                ControlObj.Value = l_Constant.DefaultValue
                If l_Constant.Omschrijving <> "" Then
                    ControlObj.LabelText = l_Constant.Omschrijving
                End If
            End If
            ControlObj = Nothing
        ElseIf TypeOf Control Is A_Checkbox Then
            Dim ControlObj As A_Checkbox
            ControlObj = Control
            If Constants.GetConstant(ControlObj.DataTableName, ControlObj.DataFieldName, l_Constant) Then
                ControlObj.Value = l_Constant.DefaultValue
                If l_Constant.Omschrijving <> "" Then
                    ControlObj.LabelText = l_Constant.Omschrijving
                End If
            End If
            ControlObj = Nothing
        End If
    End Sub
End Module
