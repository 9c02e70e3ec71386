''' <summary>
''' Groups integer enums for control input styles, filter modes, icon kinds and invalid-date
''' handling; several members are aliases that share another member's value, so a comparison cannot
''' tell them apart.
''' </summary>
Public Module Enums

    Public Enum ControlStyles As Integer
        Standard = 0
        'and letters
        Chars_Only = 1
        'letters, but converted to CAPS
        Chars_Only_To_CAPS = 2
        Numeric = 3
        Chars_Numeric = 4
        DateField = 5
        Custom_FilterString = 6
        License_Plate = 7
        TimeField = 8
        ''' <summary>
        ''' Aliases: A_Text is 0, Number is 3 and Time is 8.
        ''' </summary>
        A_Text = Standard
        Number = Numeric
        Time = TimeField
    End Enum

    Public Enum FilterStringModes As Integer
        No_Filtering = 100
        Characters_Allowed = -1
        Characters_Forbidden = 0
        ''' <summary>
        ''' Custom is -1 and UserControl is 100, so they are aliases, not separate modes.
        ''' </summary>
        Custom = Characters_Allowed
        UserControl = No_Filtering
    End Enum

    Public Enum IconTypes As Integer
        None = 0
        Blank = 1
        Question = 2
        Exclamation = 3
        OK = 4
        [Error] = 5
        ''' <summary>
        ''' Standard is 1 (Blank) and OK_Required is 3 (Exclamation).
        ''' </summary>
        Standard = Blank
        OK_Required = Exclamation
    End Enum
    Public Enum InvalidDateActions As Integer
        Set_To_Zero = 0
        Set_Current_Date = 1
        [Raise_Event] = 2
        ''' <summary>
        ''' Both aliases are 0, so a stored 0 matches all three names.
        ''' </summary>
        UseMinimumDate = Set_To_Zero
        ResetControl = Set_To_Zero
    End Enum
End Module
