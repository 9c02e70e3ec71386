#Region " Option Statements "

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region " Imports "

Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpreadsheet
Imports Prinevia.Common.SharedObjects.interfaces
Imports Prinevia.Common.SharedObjects.modules
Imports Prinevia.EasyCore.Common
Imports Prinevia.EasyCore.Common.cErrorData
Imports Prinevia.EasyCore.WinForms.FrmKladblokRtf

#End Region

Partial Public Class FrmKladblokRtf
    Inherits FrmBaseFunctionkeysDevX

#Region " Constructors "

    ''' <summary>
    ''' Field initializers run before this body, so a new dialog starts with an empty text buffer,
    ''' auto-close off, changes allowed and a fresh result object.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Dispose "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False this runs from the finalizer, so other managed objects must not
        ' be touched here.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This call stays outside the If so the base form is cleaned up in both cases.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Private Members "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' ReSharper disable once ArrangeTypeMemberModifiers
    Private m_TextBuffer As String = ""
    ' ReSharper disable once ArrangeTypeMemberModifiers
    Private m_AutoClose As Boolean = False
    ' ReSharper disable once ArrangeTypeMemberModifiers
    Private m_Result As New cKladblokResult()
    ' ReSharper disable once ArrangeTypeMemberModifiers
    Private m_MagWijzigen As Boolean = True

#End Region

End Class
