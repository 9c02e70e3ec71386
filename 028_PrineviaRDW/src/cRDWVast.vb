' Loads the first RdcVast row, ordered by Rdc_Key, into properties once when the object is built,
' and tracks a daily last-updated date in the same table. The constructor fills the cached values.
' MoetUpdaten re-reads the stored date from the database on each call. SetUpdated writes today's
' date back. Between them, MoetUpdaten keeps returning True until SetUpdated has stored today's
' date. After that it returns False until the next calendar day.
Imports Prinevia.Generic
Imports Prinevia.QuickORM

Public Class cRDWVast
    ''' <summary>
    ''' Kept so that MoetUpdaten and SetUpdated can run their own queries later against the same
    ''' database.
    ''' </summary>
    Dim m_ConnectionString As String = ""
    ''' <summary>
    ''' Backing field for RDW_KeuringsInstantienr, so the getter can normalise the stored value.
    ''' </summary>
    Private m_rDW_KeuringsInstantienr As String
    Sub New(connectionString As String)
        m_ConnectionString = connectionString
        ' Any exception while reading is swallowed. Properties not yet assigned keep their
        ' defaults, for example Nothing strings and zero provider values.
        Try
            Dim tbl = New ExtSqlCommand("SELECT TOP(1) * FROM RdcVast ORDER BY Rdc_Key", False, m_ConnectionString)
            Dim reader = tbl.GetFirstDataRow
            ' With no row, every property stays at its default. Actief is then False because
            ' ProvidersAllowed is zero.
            If reader IsNot Nothing Then
                ProvidersAllowed = reader("Rdc_ProviderAllowed")
                ProviderPreference = reader("Rdc_ProviderPreference")
                RDC_APKDeelnemersnr = reader("Rdc_APKDeelnemersnr").ToString
                RDC_BPMDeelnemersnr = reader("Rdc_BPMDeelnemersnr").ToString
                RDC_Deelnemersnr = reader("Rdc_Deelnemersnr").ToString
                RDC_DVSDeelnemersnr = reader("Rdc_DVSDeelnemersnr").ToString
                RDC_NAPDeelnemersnr = reader("Rdc_NAPDeelnemersnr").ToString
                RDC_OGADeelnemersnr = reader("Rdc_OGADeelnemersnr").ToString
                RDC_ORXDeelnemersnr = reader("Rdc_ORBDeelnemersnr").ToString
                RDC_OKRDeelnemersnr = reader("Rdc_OKRDeelnemersnr").ToString
                RDC_Password = reader("Rdc_Password").ToString
                RDC_ROBDeelnemersnr = reader("Rdc_ROBDeelnemersnr").ToString
                RDC_RVDeelnemersnr = reader("Rdc_RVDeelnemersnr").ToString
                RDC_TVIDeelnemersnr = reader("Rdc_TVIDeelnemersnr").ToString
                RDC_Username = reader("Rdc_Username").ToString
                RDW_BedrijfsnrOrb = reader("Rdc_BedrijfsnrOrb").ToString
                RDW_CertificateName = reader("Rdc_CertificateName").ToString
                ' A null date is skipped rather than converted, leaving RDW_DatumWijzWachtw at
                ' Date's default value.
                If Not IsDBNull(reader("Rdc_DatumWijzWachtw")) Then RDW_DatumWijzWachtw = CDate(reader("Rdc_DatumWijzWachtw"))
                RDW_GebruikersId = reader("Rdc_GebruikersId").ToString
                RDW_KeuringsInstantienr = reader("Rdc_KeuringsInstantienr").ToString
                RDW_Klantnr = reader("Rdc_Klantnr").ToString
                RDC_Gateway_Password = reader("Rdc_Gateway_Password").ToString
                RDC_Gateway_Username = reader("Rdc_Gateway_Username").ToString
                VWE_UserName = reader("Rdc_VWE_UserName").ToString
                VWE_UserNumber = reader("Rdc_VWE_UserNumber").ToString
                VWE_UserPassword = reader("Rdc_VWE_UserPassword").ToString
                A2SP_UserName = reader("Rdc_A2SP_UserName").ToString
                A2SP_UserNumber = reader("Rdc_A2SP_UserNumber").ToString
                A2SP_UserPassword = reader("Rdc_A2SP_UserPassword").ToString
                ' The same null guard applies here. MoetUpdaten reloads this value from the
                ' database anyway.
                If Not IsDBNull(reader("Rdc_DatumBijgewerkt")) Then RDC_DatumBijgewerkt = reader("Rdc_DatumBijgewerkt")
                ROB_Username = reader("Rdc_ROB_Username").ToString
                ROB_Password = reader("Rdc_ROB_Password").ToString
                ROB_Bearer = reader("Rdc_ROB_Bearer").ToString
            End If
        Catch ex As Exception
        End Try

    End Sub
    Public ReadOnly Property Actief As Boolean
        Get
            ' Only a provider value above zero counts as active, so a missing row or a zero in
            ' Rdc_ProviderAllowed gives False.
            Return ProvidersAllowed > 0
        End Get
    End Property
    Public Property RDC_Username As String
    Public Property RDC_Password As String
    Public Property RDC_Deelnemersnr As String
    Public Property RDC_APKDeelnemersnr As String
    Public Property RDC_BPMDeelnemersnr As String
    Public Property RDC_ORXDeelnemersnr As String
    Public Property RDC_NAPDeelnemersnr As String
    Public Property RDC_OKRDeelnemersnr As String
    Public Property RDC_DVSDeelnemersnr As String
    Public Property RDC_TVIDeelnemersnr As String
    Public Property RDC_RVDeelnemersnr As String
    Public Property RDC_OGADeelnemersnr As String
    Public Property RDC_ROBDeelnemersnr As String
    Public Property RDW_Klantnr As String
    Public Property RDW_GebruikersId As String
    Public Property RDW_BedrijfsnrOrb As String
    Public Property RDW_DatumWijzWachtw As Date
    Public Property RDW_CertificateName As String
    Public Property RDW_KeuringsInstantienr As String
        Get
            ' A Nothing value reads as an empty string, and the result is always upper-cased. For
            ' example, storing "ab12" returns "AB12".
            Return If(m_rDW_KeuringsInstantienr, "").ToUpper
        End Get
        Set(value As String)
            m_rDW_KeuringsInstantienr = value
        End Set
    End Property
    Public Property VWE_UserNumber As String
    Public Property VWE_UserName As String
    Public Property VWE_UserPassword As String
    Public Property A2SP_UserNumber As String
    Public Property A2SP_UserName As String
    Public Property A2SP_UserPassword As String
    Public Property ProvidersAllowed As RDW_Provider
    Public Property ProviderPreference As RDW_Provider
    Public Property RDC_Gateway_Username As String
    Public Property RDC_Gateway_Password As String
    Public Property RDC_DatumBijgewerkt As Date
    Public Property ROB_Username As String
    Public Property ROB_Password As String
    Public Property ROB_Bearer As String
    Public ReadOnly Property MoetUpdaten As Boolean
        Get
            Dim tbl = New ExtSqlCommand("SELECT TOP(1) Rdc_DatumBijgewerkt FROM RdcVast ORDER BY Rdc_Key", False, m_ConnectionString)
            Dim reader = tbl.GetFirstDataRow
            ' A missing row or a null date means no update has been recorded, so an update is
            ' reported as needed.
            If reader Is Nothing OrElse IsDBNull(reader("Rdc_DatumBijgewerkt")) Then Return True
            ' The freshly read value also refreshes the cached property.
            RDC_DatumBijgewerkt = reader("Rdc_DatumBijgewerkt")

            ' The comparison is against midnight today. A stored date of yesterday returns True.
            ' Today's date returns False, even with a time such as 09:00, because that is later
            ' than midnight.
            Return RDC_DatumBijgewerkt < Date.Now.Date
        End Get
    End Property

    Public Sub SetUpdated()
        ' Only the date part is stored, which matches the midnight comparison in MoetUpdaten.
        RDC_DatumBijgewerkt = Date.Now.Date
        ' The statement has no WHERE clause, so every row of RdcVast gets the new date, not just
        ' the row read by Rdc_Key.
        Dim sqlCmd As New ExtSqlCommand("UPDATE RdcVast SET Rdc_DatumBijgewerkt = @Rdc_DatumBijgewerkt", False, m_ConnectionString)
        sqlCmd.AddSqlParameter("Rdc_DatumBijgewerkt", RDC_DatumBijgewerkt)
        sqlCmd.ExecuteNonQuery()
    End Sub
End Class
