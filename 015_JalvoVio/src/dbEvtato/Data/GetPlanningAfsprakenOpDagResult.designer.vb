Namespace dbEvtato.Data
    
    Public Class GetPlanningAfsprakenOpDagResult
        
        Private _pa_AfspraakID As Integer
        
        Private _pa_Filiaal As Integer
        
        Private _pa_Afgehandeld As Byte
        
        Private _pa_Werkordernr As Integer
        
        Private _pa_Activiteitnr As Integer
        
        Private _pa_StartTijd As Date
        
        Private _pa_TijdsDuur As Integer
        
        Private _pa_HerhalingID As Integer
        
        Private _pa_Opmerking As String
        
        Private _pa_Lock As System.Nullable(Of Date)
        
        Private _TmsCreate As System.Nullable(Of Date)
        
        Private _TmsUpdate As System.Nullable(Of Date)
        
        Private _Uid As System.Nullable(Of Short)
        
        Private _her_HerhaalID As System.Nullable(Of Integer)
        
        Private _her_PerPeriode As System.Nullable(Of Byte)
        
        Private _her_Periode As System.Nullable(Of Short)
        
        Private _her_OpMaandag As System.Nullable(Of Boolean)
        
        Private _her_OpDinsdag As System.Nullable(Of Boolean)
        
        Private _her_OpWoensdag As System.Nullable(Of Boolean)
        
        Private _her_OpDonderdag As System.Nullable(Of Boolean)
        
        Private _her_OpVrijdag As System.Nullable(Of Boolean)
        
        Private _her_OpZaterdag As System.Nullable(Of Boolean)
        
        Private _her_OpZondag As System.Nullable(Of Boolean)
        
        Private _her_IedereZoveelste As System.Nullable(Of Byte)
        
        Private _her_EindDatum As System.Nullable(Of Date)
        
        Private _TmsCreate1 As System.Nullable(Of Date)
        
        Private _TmsUpdate1 As System.Nullable(Of Date)
        
        Private _Uid1 As System.Nullable(Of Short)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_AfspraakID", DbType:="Int NOT NULL")>  _
        Public Property pa_AfspraakID() As Integer
            Get
                Return Me._pa_AfspraakID
            End Get
            Set
                If ((Me._pa_AfspraakID = value)  _
                            = false) Then
                    Me._pa_AfspraakID = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_Filiaal", DbType:="Int NOT NULL")>  _
        Public Property pa_Filiaal() As Integer
            Get
                Return Me._pa_Filiaal
            End Get
            Set
                If ((Me._pa_Filiaal = value)  _
                            = false) Then
                    Me._pa_Filiaal = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_Afgehandeld", DbType:="TinyInt NOT NULL")>  _
        Public Property pa_Afgehandeld() As Byte
            Get
                Return Me._pa_Afgehandeld
            End Get
            Set
                If ((Me._pa_Afgehandeld = value)  _
                            = false) Then
                    Me._pa_Afgehandeld = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_Werkordernr", DbType:="Int NOT NULL")>  _
        Public Property pa_Werkordernr() As Integer
            Get
                Return Me._pa_Werkordernr
            End Get
            Set
                If ((Me._pa_Werkordernr = value)  _
                            = false) Then
                    Me._pa_Werkordernr = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_Activiteitnr", DbType:="Int NOT NULL")>  _
        Public Property pa_Activiteitnr() As Integer
            Get
                Return Me._pa_Activiteitnr
            End Get
            Set
                If ((Me._pa_Activiteitnr = value)  _
                            = false) Then
                    Me._pa_Activiteitnr = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_StartTijd", DbType:="DateTime NOT NULL")>  _
        Public Property pa_StartTijd() As Date
            Get
                Return Me._pa_StartTijd
            End Get
            Set
                If ((Me._pa_StartTijd = value)  _
                            = false) Then
                    Me._pa_StartTijd = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_TijdsDuur", DbType:="Int NOT NULL")>  _
        Public Property pa_TijdsDuur() As Integer
            Get
                Return Me._pa_TijdsDuur
            End Get
            Set
                If ((Me._pa_TijdsDuur = value)  _
                            = false) Then
                    Me._pa_TijdsDuur = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_HerhalingID", DbType:="Int NOT NULL")>  _
        Public Property pa_HerhalingID() As Integer
            Get
                Return Me._pa_HerhalingID
            End Get
            Set
                If ((Me._pa_HerhalingID = value)  _
                            = false) Then
                    Me._pa_HerhalingID = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_Opmerking", DbType:="NVarChar(500) NOT NULL", CanBeNull:=false)>  _
        Public Property pa_Opmerking() As String
            Get
                Return Me._pa_Opmerking
            End Get
            Set
                If (String.Equals(Me._pa_Opmerking, value) = false) Then
                    Me._pa_Opmerking = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_pa_Lock", DbType:="DateTime")>  _
        Public Property pa_Lock() As System.Nullable(Of Date)
            Get
                Return Me._pa_Lock
            End Get
            Set
                If (Me._pa_Lock.Equals(value) = false) Then
                    Me._pa_Lock = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_TmsCreate", DbType:="DateTime")>  _
        Public Property TmsCreate() As System.Nullable(Of Date)
            Get
                Return Me._TmsCreate
            End Get
            Set
                If (Me._TmsCreate.Equals(value) = false) Then
                    Me._TmsCreate = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_TmsUpdate", DbType:="DateTime")>  _
        Public Property TmsUpdate() As System.Nullable(Of Date)
            Get
                Return Me._TmsUpdate
            End Get
            Set
                If (Me._TmsUpdate.Equals(value) = false) Then
                    Me._TmsUpdate = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_Uid", DbType:="SmallInt")>  _
        Public Property Uid() As System.Nullable(Of Short)
            Get
                Return Me._Uid
            End Get
            Set
                If (Me._Uid.Equals(value) = false) Then
                    Me._Uid = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_HerhaalID", DbType:="Int")>  _
        Public Property her_HerhaalID() As System.Nullable(Of Integer)
            Get
                Return Me._her_HerhaalID
            End Get
            Set
                If (Me._her_HerhaalID.Equals(value) = false) Then
                    Me._her_HerhaalID = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_PerPeriode", DbType:="TinyInt")>  _
        Public Property her_PerPeriode() As System.Nullable(Of Byte)
            Get
                Return Me._her_PerPeriode
            End Get
            Set
                If (Me._her_PerPeriode.Equals(value) = false) Then
                    Me._her_PerPeriode = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_Periode", DbType:="SmallInt")>  _
        Public Property her_Periode() As System.Nullable(Of Short)
            Get
                Return Me._her_Periode
            End Get
            Set
                If (Me._her_Periode.Equals(value) = false) Then
                    Me._her_Periode = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpMaandag", DbType:="Bit")>  _
        Public Property her_OpMaandag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpMaandag
            End Get
            Set
                If (Me._her_OpMaandag.Equals(value) = false) Then
                    Me._her_OpMaandag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpDinsdag", DbType:="Bit")>  _
        Public Property her_OpDinsdag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpDinsdag
            End Get
            Set
                If (Me._her_OpDinsdag.Equals(value) = false) Then
                    Me._her_OpDinsdag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpWoensdag", DbType:="Bit")>  _
        Public Property her_OpWoensdag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpWoensdag
            End Get
            Set
                If (Me._her_OpWoensdag.Equals(value) = false) Then
                    Me._her_OpWoensdag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpDonderdag", DbType:="Bit")>  _
        Public Property her_OpDonderdag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpDonderdag
            End Get
            Set
                If (Me._her_OpDonderdag.Equals(value) = false) Then
                    Me._her_OpDonderdag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpVrijdag", DbType:="Bit")>  _
        Public Property her_OpVrijdag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpVrijdag
            End Get
            Set
                If (Me._her_OpVrijdag.Equals(value) = false) Then
                    Me._her_OpVrijdag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpZaterdag", DbType:="Bit")>  _
        Public Property her_OpZaterdag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpZaterdag
            End Get
            Set
                If (Me._her_OpZaterdag.Equals(value) = false) Then
                    Me._her_OpZaterdag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_OpZondag", DbType:="Bit")>  _
        Public Property her_OpZondag() As System.Nullable(Of Boolean)
            Get
                Return Me._her_OpZondag
            End Get
            Set
                If (Me._her_OpZondag.Equals(value) = false) Then
                    Me._her_OpZondag = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_IedereZoveelste", DbType:="TinyInt")>  _
        Public Property her_IedereZoveelste() As System.Nullable(Of Byte)
            Get
                Return Me._her_IedereZoveelste
            End Get
            Set
                If (Me._her_IedereZoveelste.Equals(value) = false) Then
                    Me._her_IedereZoveelste = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_her_EindDatum", DbType:="DateTime")>  _
        Public Property her_EindDatum() As System.Nullable(Of Date)
            Get
                Return Me._her_EindDatum
            End Get
            Set
                If (Me._her_EindDatum.Equals(value) = false) Then
                    Me._her_EindDatum = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_TmsCreate1", DbType:="DateTime")>  _
        Public Property TmsCreate1() As System.Nullable(Of Date)
            Get
                Return Me._TmsCreate1
            End Get
            Set
                If (Me._TmsCreate1.Equals(value) = false) Then
                    Me._TmsCreate1 = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_TmsUpdate1", DbType:="DateTime")>  _
        Public Property TmsUpdate1() As System.Nullable(Of Date)
            Get
                Return Me._TmsUpdate1
            End Get
            Set
                If (Me._TmsUpdate1.Equals(value) = false) Then
                    Me._TmsUpdate1 = value
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.Column(Storage:="_Uid1", DbType:="SmallInt")>  _
        Public Property Uid1() As System.Nullable(Of Short)
            Get
                Return Me._Uid1
            End Get
            Set
                If (Me._Uid1.Equals(value) = false) Then
                    Me._Uid1 = value
                End If
            End Set
        End Property
    End Class
    
End Namespace
