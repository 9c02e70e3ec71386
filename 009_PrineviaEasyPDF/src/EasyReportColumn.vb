' Describes one column of a tabular report as plain settable values: header text, the name of the
' data field to show, a width, an optional format string, a sub-column flag and a Windows Forms
' horizontal alignment. The class does no drawing or formatting itself; it only carries these
' settings. Each shorter Create overload chains into the six-argument one, filling missing
' arguments with Nothing for the format string, False for the sub-column flag and Left for the
' alignment.
Imports System.Windows.Forms

Public Class EasyReportColumn

    Private m_headerText As String

    Private m_width As Single

    Private m_dataField As String

    Private m_formatString As String

    Private m_subColumn As Boolean

    ''' <summary>
    ''' Left is also what a column built with New gets when no alignment is set.
    ''' </summary>
    Private m_textAlignment As HorizontalAlignment = HorizontalAlignment.Left


    Public Property HeaderText As String
        Get
            Return m_headerText
        End Get
        Set(value As String)
            m_headerText = value
        End Set
    End Property

    Public Property Width As Single
        Get
            Return m_width
        End Get
        Set(value As Single)
            m_width = value
        End Set
    End Property

    Public Property DataField As String
        Get
            Return m_dataField
        End Get
        Set(value As String)
            m_dataField = value
        End Set
    End Property

    Public Property FormatString As String
        Get
            Return m_formatString
        End Get
        Set(value As String)
            m_formatString = value
        End Set
    End Property

    Public Property SubColumn As Boolean
        Get
            Return m_subColumn
        End Get
        Set(value As Boolean)
            m_subColumn = value
        End Set
    End Property

    Public Property TextAlignment As HorizontalAlignment
        Get
            Return m_textAlignment
        End Get
        Set(value As HorizontalAlignment)
            m_textAlignment = value
        End Set
    End Property

    Public Shared Function Create(headerText As String, dataField As String, width As Single) As EasyReportColumn

        Return Create(headerText, dataField, width, Nothing, False)

    End Function

    Public Shared Function Create(headerText As String, dataField As String, width As Single, formatString As String) As EasyReportColumn

        Return Create(headerText, dataField, width, formatString, False)

    End Function

    Public Shared Function Create(headerText As String, dataField As String, width As Single, formatString As String, subColumn As Boolean) As EasyReportColumn

        Return Create(headerText, dataField, width, formatString, subColumn, HorizontalAlignment.Left)

    End Function

    ''' <summary>
    ''' The object initializer runs each property setter in turn, and none of them validates. A zero
    ''' or negative width, or a null header or field name, is kept as given.
    ''' </summary>
    Public Shared Function Create(headerText As String, dataField As String, width As Single, formatString As String, subColumn As Boolean, textAlignment As HorizontalAlignment) As EasyReportColumn

        Dim column As New EasyReportColumn With {
            .HeaderText = headerText,
            .DataField = dataField,
            .Width = width,
            .FormatString = formatString,
            .SubColumn = subColumn,
            .TextAlignment = textAlignment
        }

        Return column

    End Function

End Class
