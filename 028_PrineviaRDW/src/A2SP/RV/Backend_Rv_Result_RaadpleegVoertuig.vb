Namespace A2SP.RV

    ''' <summary>
    ''' SOAP-encoded result of a vehicle lookup. The property names are the element names on the
    ''' wire, lowercase included, and the SoapType namespace must match what the service sends.
    ''' Renaming either one makes the affected values deserialize as Nothing without raising an
    ''' error.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Backend_Rv_Result_RaadpleegVoertuig

        ''' <summary>
        ''' Holds the registration text exactly as the setter received it. Nothing in this type
        ''' trims, uppercases or validates it, so separators or spacing sent by the service are
        ''' kept, and comparisons elsewhere must normalise both sides themselves.
        ''' </summary>
        Private kentekenField As String

        ''' <summary>
        ''' Like every String field in this class, this is Nothing when the element is nil or
        ''' missing and empty when the element is present but empty. Callers testing for "no value"
        ''' therefore need String.IsNullOrEmpty rather than a single check.
        ''' </summary>
        Private voertuigSoortAanduidingField As String

        ''' <summary>
        ''' Brand and model are filled from separate elements, so one can be present while the other
        ''' is Nothing. Code that joins them for display must not assume both are set.
        ''' </summary>
        Private merkField As String

        Private modelField As String

        ''' <summary>
        ''' Stored as received with no length or checksum test in this type. The setter accepts a
        ''' value of any length, including empty.
        ''' </summary>
        Private voertuigIdentificatieNummerField As String

        ''' <summary>
        ''' Filled from its own element, independently of the identification number above, so either
        ''' one can be set while the other is Nothing.
        ''' </summary>
        Private plaatsVoertuigIdentificatieNummerVoluitField As String

        ''' <summary>
        ''' Each array property can be Nothing as well as empty, because IsNullable makes a nil
        ''' element deserialize to Nothing. Guard every For Each over brandstofTypen,
        ''' carrosserieTypen, assen, bijzonderheidsRegels, topXGebreken and gebreken.
        ''' </summary>
        Private brandstofTypenField() As Backend_Rv_Result_RaadpleegVoertuig_BrandstofType

        ''' <summary>
        ''' The three category strings arrive as separate elements and are never combined here. Any
        ''' combined category label must be built by the caller, and each part may be Nothing.
        ''' </summary>
        Private eegVoertuigCategorieToevoegingField As String

        Private samengesteldeVoertuigCategorieField As String

        Private eegVoertuigCategorieOmschrijvingField As String

        ''' <summary>
        ''' Dates here arrive as unparsed text, so their format is whatever the service sends. The
        ''' same holds for vervalDatumKeuring and datumMelding.
        ''' </summary>
        Private datumEersteToelatingField As String

        ''' <summary>
        ''' The three masses are Nullable(Of Integer) and stay Nothing when the element is absent or
        ''' nil. Read HasValue before Value, which throws InvalidOperationException on a missing
        ''' mass.
        ''' </summary>
        Private technischeMaximumMassaField As System.Nullable(Of Integer)

        ''' <summary>
        ''' No code in these types compares massaBedrijfsklaar, massaLedig and
        ''' technischeMaximumMassa. A response where, for example, the empty mass exceeds the
        ''' operational mass is kept exactly as received.
        ''' </summary>
        Private massaBedrijfsklaarField As System.Nullable(Of Integer)

        Private massaLedigField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The requirement flag is text rather than Boolean, and no conversion happens on read.
        ''' Code testing it must compare the received text and decide for itself how Nothing or an
        ''' unexpected value counts.
        ''' </summary>
        Private roetfilterVerplichtField As String

        ''' <summary>
        ''' Free explanatory text paired with the flag above. The two are filled independently, so
        ''' an explanation may arrive without a flag, or a flag without an explanation.
        ''' </summary>
        Private roetfilterToelichtingField As String

        ''' <summary>
        ''' Description text only. Nothing here maps it to a code or checks it against the body
        ''' codes in carrosserieTypen.
        ''' </summary>
        Private inrichtingOmschrijvingField As String

        ''' <summary>
        ''' Cylinders, wheelbase, width and coupling distance are all plain strings. Any numeric use
        ''' needs its own parse that handles empty or Nothing.
        ''' </summary>
        Private aantalCilindersField As String

        Private wielBasisField As String

        ''' <summary>
        ''' maxMassa is a String, unlike technischeMaximumMassa above. Its text is passed through
        ''' unparsed, and it may be empty or non-numeric.
        ''' </summary>
        Private maxMassaField As String

        Private breedteField As String

        Private afstandVoorzijdeVoertuigHartKoppelingField As String

        ''' <summary>
        ''' Another flag held as String rather than Boolean. Deciding yes or no needs an explicit
        ''' rule for Nothing and for text that is not recognised.
        ''' </summary>
        Private verlengdeCabineField As String

        ''' <summary>
        ''' Indicator and explanation pair, typed as String like roetfilterVerplicht above, so the
        ''' same rules apply: there is no Boolean conversion, and each of the two may be Nothing on
        ''' its own.
        ''' </summary>
        Private obfcmIndicatorField As String

        Private obfcmToelichtingField As String

        Private vervalDatumKeuringField As String

        ''' <summary>
        ''' The array length is whatever the message contains, with no minimum or maximum applied.
        ''' Loops must rely on Length rather than on an expected count.
        ''' </summary>
        Private carrosserieTypenField() As Backend_Rv_Result_RaadpleegVoertuig_CarrosserieType

        ''' <summary>
        ''' Entries keep message order. Each axle's nummer is optional, so a position in this array
        ''' and an axle number are not interchangeable.
        ''' </summary>
        Private assenField() As Backend_Rv_Result_RaadpleegVoertuig_As

        Private bijzonderheidsRegelsField() As Backend_Rv_Result_RaadpleegVoertuig_BijzonderheidsRegel

        Private topXGebrekenField() As Backend_Rv_Result_RaadpleegVoertuig_TopXGebrek

        Private datumMeldingField As String

        ''' <summary>
        ''' Free text with no enumeration, so an inspection type the code does not know still
        ''' deserializes without error. A Select Case over it needs a Case Else.
        ''' </summary>
        Private keuringTypeField As String

        ''' <summary>
        ''' Uses the fuller defect type below, which adds action, count and explanation to the code
        ''' and description that topXGebreken entries carry. The two lists are separate arrays, and
        ''' nothing here links an entry in one to an entry in the other.
        ''' </summary>
        Private gebrekenField() As Cls_Backend_DataTypes_Rdw_Gebrek

        ''' <summary>
        ''' Notice kind, number and text are three independent elements. Any of them can be Nothing
        ''' while the others are set, so code must not infer one from another.
        ''' </summary>
        Private meldingSoortField As String

        ''' <summary>
        ''' meldingNummer is Nothing when the response carries no notice number, so code that
        ''' compares numbers must treat Nothing separately from zero.
        ''' </summary>
        Private meldingNummerField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The notice text, kept unparsed. It is Nothing when the element is nil or absent.
        ''' </summary>
        Private meldingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property kenteken() As String
            Get
                ' Each getter in these classes returns its backing field unchanged. XmlSerializer
                ' reads through the getters when writing a message and assigns through the setters
                ' when reading one, so the field holds whatever was last set or deserialized.
                Return Me.kentekenField
            End Get
            Set(ByVal value As String)
                ' The setter takes any value, including Nothing. Because IsNullable is True, a
                ' Nothing value is written as a nil element on serialization instead of being left
                ' out.
                Me.kentekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property voertuigSoortAanduiding() As String
            Get
                Return Me.voertuigSoortAanduidingField
            End Get
            Set(ByVal value As String)
                Me.voertuigSoortAanduidingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property merk() As String
            Get
                Return Me.merkField
            End Get
            Set(ByVal value As String)
                Me.merkField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property model() As String
            Get
                Return Me.modelField
            End Get
            Set(ByVal value As String)
                Me.modelField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property voertuigIdentificatieNummer() As String
            Get
                Return Me.voertuigIdentificatieNummerField
            End Get
            Set(ByVal value As String)
                Me.voertuigIdentificatieNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property plaatsVoertuigIdentificatieNummerVoluit() As String
            Get
                Return Me.plaatsVoertuigIdentificatieNummerVoluitField
            End Get
            Set(ByVal value As String)
                Me.plaatsVoertuigIdentificatieNummerVoluitField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property brandstofTypen() As Backend_Rv_Result_RaadpleegVoertuig_BrandstofType()
            Get
                ' Returns the stored array itself rather than a copy. Changing an element through
                ' this reference changes this result object as well.
                Return Me.brandstofTypenField
            End Get
            Set(ByVal value As Backend_Rv_Result_RaadpleegVoertuig_BrandstofType())
                ' Keeps the caller's array reference. Editing that array after assignment also
                ' changes what this property returns.
                Me.brandstofTypenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property eegVoertuigCategorieToevoeging() As String
            Get
                Return Me.eegVoertuigCategorieToevoegingField
            End Get
            Set(ByVal value As String)
                Me.eegVoertuigCategorieToevoegingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property samengesteldeVoertuigCategorie() As String
            Get
                Return Me.samengesteldeVoertuigCategorieField
            End Get
            Set(ByVal value As String)
                Me.samengesteldeVoertuigCategorieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property eegVoertuigCategorieOmschrijving() As String
            Get
                Return Me.eegVoertuigCategorieOmschrijvingField
            End Get
            Set(ByVal value As String)
                Me.eegVoertuigCategorieOmschrijvingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property datumEersteToelating() As String
            Get
                Return Me.datumEersteToelatingField
            End Get
            Set(ByVal value As String)
                Me.datumEersteToelatingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property technischeMaximumMassa() As System.Nullable(Of Integer)
            Get
                ' Returns the Nullable exactly as stored, with no fallback such as zero. A caller
                ' using GetValueOrDefault(0) makes a missing mass look the same as a real zero.
                Return Me.technischeMaximumMassaField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Accepts Nothing or any Integer without a range check. A negative mass set here
                ' is kept and serialized unchanged.
                Me.technischeMaximumMassaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property massaBedrijfsklaar() As System.Nullable(Of Integer)
            Get
                Return Me.massaBedrijfsklaarField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.massaBedrijfsklaarField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property massaLedig() As System.Nullable(Of Integer)
            Get
                Return Me.massaLedigField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.massaLedigField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property roetfilterVerplicht() As String
            Get
                ' Returns the raw text. Any Boolean meaning is decided outside this class.
                Return Me.roetfilterVerplichtField
            End Get
            Set(ByVal value As String)
                Me.roetfilterVerplichtField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property roetfilterToelichting() As String
            Get
                Return Me.roetfilterToelichtingField
            End Get
            Set(ByVal value As String)
                Me.roetfilterToelichtingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property inrichtingOmschrijving() As String
            Get
                Return Me.inrichtingOmschrijvingField
            End Get
            Set(ByVal value As String)
                Me.inrichtingOmschrijvingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property aantalCilinders() As String
            Get
                Return Me.aantalCilindersField
            End Get
            Set(ByVal value As String)
                Me.aantalCilindersField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property wielBasis() As String
            Get
                Return Me.wielBasisField
            End Get
            Set(ByVal value As String)
                Me.wielBasisField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property maxMassa() As String
            Get
                ' Returned unparsed. Integer.TryParse with an invariant culture handles empty or
                ' non-numeric text without an exception, whereas CInt throws on such text.
                Return Me.maxMassaField
            End Get
            Set(ByVal value As String)
                Me.maxMassaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property breedte() As String
            Get
                Return Me.breedteField
            End Get
            Set(ByVal value As String)
                Me.breedteField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property afstandVoorzijdeVoertuigHartKoppeling() As String
            Get
                Return Me.afstandVoorzijdeVoertuigHartKoppelingField
            End Get
            Set(ByVal value As String)
                Me.afstandVoorzijdeVoertuigHartKoppelingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property verlengdeCabine() As String
            Get
                Return Me.verlengdeCabineField
            End Get
            Set(ByVal value As String)
                Me.verlengdeCabineField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property obfcmIndicator() As String
            Get
                Return Me.obfcmIndicatorField
            End Get
            Set(ByVal value As String)
                Me.obfcmIndicatorField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property obfcmToelichting() As String
            Get
                Return Me.obfcmToelichtingField
            End Get
            Set(ByVal value As String)
                Me.obfcmToelichtingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property vervalDatumKeuring() As String
            Get
                Return Me.vervalDatumKeuringField
            End Get
            Set(ByVal value As String)
                Me.vervalDatumKeuringField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property carrosserieTypen() As Backend_Rv_Result_RaadpleegVoertuig_CarrosserieType()
            Get
                ' Returns the live array, the same as brandstofTypen, so edits made through it
                ' change this object.
                Return Me.carrosserieTypenField
            End Get
            Set(ByVal value As Backend_Rv_Result_RaadpleegVoertuig_CarrosserieType())
                Me.carrosserieTypenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property assen() As Backend_Rv_Result_RaadpleegVoertuig_As()
            Get
                ' Returns Nothing, an empty array, or the entries in message order. To find an
                ' axle by number, search for an entry whose nummer HasValue and matches, rather
                ' than indexing the array by nummer.
                Return Me.assenField
            End Get
            Set(ByVal value As Backend_Rv_Result_RaadpleegVoertuig_As())
                Me.assenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property bijzonderheidsRegels() As Backend_Rv_Result_RaadpleegVoertuig_BijzonderheidsRegel()
            Get
                ' The remark lines come back in message order. To present them by volgnummer, sort
                ' a copy and decide where entries without a number go.
                Return Me.bijzonderheidsRegelsField
            End Get
            Set(ByVal value As Backend_Rv_Result_RaadpleegVoertuig_BijzonderheidsRegel())
                Me.bijzonderheidsRegelsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property topXGebreken() As Backend_Rv_Result_RaadpleegVoertuig_TopXGebrek()
            Get
                ' Returns the live array of TopXGebrek entries. Each entry holds only a code and a
                ' description.
                Return Me.topXGebrekenField
            End Get
            Set(ByVal value As Backend_Rv_Result_RaadpleegVoertuig_TopXGebrek())
                Me.topXGebrekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property datumMelding() As String
            Get
                Return Me.datumMeldingField
            End Get
            Set(ByVal value As String)
                Me.datumMeldingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property keuringType() As String
            Get
                Return Me.keuringTypeField
            End Get
            Set(ByVal value As String)
                Me.keuringTypeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property gebreken() As Cls_Backend_DataTypes_Rdw_Gebrek()
            Get
                ' Returns the full defect array. A For Each over it throws NullReferenceException
                ' when the property is Nothing, which IsNullable allows.
                Return Me.gebrekenField
            End Get
            Set(ByVal value As Cls_Backend_DataTypes_Rdw_Gebrek())
                Me.gebrekenField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property meldingSoort() As String
            Get
                Return Me.meldingSoortField
            End Get
            Set(ByVal value As String)
                Me.meldingSoortField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property meldingNummer() As System.Nullable(Of Integer)
            Get
                ' Nothing means no number was sent. In VB, comparing this Nothing with an Integer
                ' using = gives Nothing rather than False, and an If statement treats that result
                ' as False.
                Return Me.meldingNummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Setting Nothing clears the number. Because of IsNullable, it is then serialized
                ' as a nil element.
                Me.meldingNummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property melding() As String
            Get
                Return Me.meldingField
            End Get
            Set(ByVal value As String)
                Me.meldingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Backend_Rv_Result_RaadpleegVoertuig_BrandstofType

        ''' <summary>
        ''' Nothing in this class stops two entries in brandstofTypen from carrying the same type
        ''' text. A lookup by type must decide which match wins.
        ''' </summary>
        Private typeField As String

        ''' <summary>
        ''' Sound level and engine speed are held as text and passed through as received. A numeric
        ''' comparison needs a parse that tolerates Nothing and empty text.
        ''' </summary>
        Private geluidsniveauField As String

        Private toerentalField As String

        ''' <summary>
        ''' Single keeps only about seven significant digits. A converted or displayed speed may
        ''' therefore show small rounding differences.
        ''' </summary>
        Private opgegevenMaximumsnelheidField As System.Nullable(Of Single)

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property geluidsniveau() As String
            Get
                Return Me.geluidsniveauField
            End Get
            Set(ByVal value As String)
                Me.geluidsniveauField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property toerental() As String
            Get
                Return Me.toerentalField
            End Get
            Set(ByVal value As String)
                Me.toerentalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property opgegevenMaximumsnelheid() As System.Nullable(Of Single)
            Get
                ' Returns Nullable(Of Single). Widening a set value to Double exposes its binary
                ' approximation: 0.1F becomes about 0.100000001490116. Format or round the value
                ' before showing or comparing it.
                Return Me.opgegevenMaximumsnelheidField
            End Get
            Set(ByVal value As System.Nullable(Of Single))
                ' Accepts Nothing or any Single, including NaN or infinity, with no check.
                Me.opgegevenMaximumsnelheidField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Cls_Backend_DataTypes_Rdw_Gebrek

        ''' <summary>
        ''' Both defect types carry code and omschrijving as String. If a gebreken entry must be
        ''' matched to a topXGebreken entry, the caller has to do it on this text.
        ''' </summary>
        Private codeField As String

        ''' <summary>
        ''' Action kind as free text with no enumeration, so an unexpected value deserializes
        ''' without error.
        ''' </summary>
        Private soortActieField As String

        ''' <summary>
        ''' aantal is Nothing when absent, so Nothing and zero have different meanings here.
        ''' </summary>
        Private aantalField As System.Nullable(Of Integer)

        ''' <summary>
        ''' Description and explanation are separate elements, and either may be Nothing.
        ''' Concatenating them with &amp; treats Nothing as empty, but calling a method such as Trim
        ''' on a Nothing value throws.
        ''' </summary>
        Private omschrijvingField As String

        Private toelichtingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property soortActie() As String
            Get
                Return Me.soortActieField
            End Get
            Set(ByVal value As String)
                Me.soortActieField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property aantal() As System.Nullable(Of Integer)
            Get
                ' Returns Nothing when the count is missing. Summing counts over gebreken with
                ' Value throws on such an entry, while GetValueOrDefault counts it as zero.
                Return Me.aantalField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' No lower bound is applied, so zero or negative counts are stored as given.
                Me.aantalField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set(ByVal value As String)
                Me.omschrijvingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property toelichting() As String
            Get
                Return Me.toelichtingField
            End Get
            Set(ByVal value As String)
                Me.toelichtingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Backend_Rv_Result_RaadpleegVoertuig_TopXGebrek

        ''' <summary>
        ''' The same code text as in the fuller defect type, without action, count or explanation.
        ''' </summary>
        Private codeField As String

        Private omschrijvingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property omschrijving() As String
            Get
                Return Me.omschrijvingField
            End Get
            Set(ByVal value As String)
                Me.omschrijvingField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Backend_Rv_Result_RaadpleegVoertuig_BijzonderheidsRegel

        ''' <summary>
        ''' volgnummer may be Nothing. Array order is the order read from the message, and nothing
        ''' in these types sorts by volgnummer.
        ''' </summary>
        Private volgnummerField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The text of one remark line. It is nullable too, so an entry may carry a number with no
        ''' text, or text with no number.
        ''' </summary>
        Private tekstField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property volgnummer() As System.Nullable(Of Integer)
            Get
                ' Sorting by this value needs a rule for Nothing. With Nothing placed last,
                ' entries numbered 2, Nothing, 1 sort to 1, 2, Nothing.
                Return Me.volgnummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.volgnummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property tekst() As String
            Get
                Return Me.tekstField
            End Get
            Set(ByVal value As String)
                Me.tekstField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Backend_Rv_Result_RaadpleegVoertuig_As

        ''' <summary>
        ''' nummer and maximumLast are both optional. An axle entry can arrive without a number, so
        ''' it cannot be used as an index without a check.
        ''' </summary>
        Private nummerField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The maximum load does not depend on nummer. A sum of loads across assen must skip or
        ''' default entries whose HasValue is False: loads 8000, Nothing and 10000 give 18000 only
        ''' when the missing one is skipped.
        ''' </summary>
        Private maximumLastField As System.Nullable(Of Integer)

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property nummer() As System.Nullable(Of Integer)
            Get
                ' Returns Nothing for an axle sent without a number. Reading Value on that result
                ' throws InvalidOperationException.
                Return Me.nummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.nummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property maximumLast() As System.Nullable(Of Integer)
            Get
                Return Me.maximumLastField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.maximumLastField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://vehicleapi.example/Rv")> _
    Public Class Backend_Rv_Result_RaadpleegVoertuig_CarrosserieType

        ''' <summary>
        ''' Same as for the special-remark lines: volgnummer may be Nothing, and the array is kept
        ''' in received order.
        ''' </summary>
        Private volgnummerField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The body code is kept as text and not parsed. Nothing links it to inrichtingOmschrijving
        ''' on the main result.
        ''' </summary>
        Private coderingField As String

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property volgnummer() As System.Nullable(Of Integer)
            Get
                Return Me.volgnummerField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.volgnummerField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=True)> _
        Public Property codering() As String
            Get
                ' Returns the code text as received. It may be Nothing when the element was nil.
                Return Me.coderingField
            End Get
            Set(ByVal value As String)
                Me.coderingField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event arguments for the asynchronous raadpleegVoertuig call. The base class carries the
    ''' error, cancellation flag and user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class raadpleegVoertuigCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' These are the values returned by the call, in order, with the return value at index 0.
        ''' Nothing checks the length, so an empty array makes Result throw
        ''' IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments. The exception,
        ''' cancelled and userState values go to the base class, which is what the Result getter
        ''' checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' VB requires the base constructor call to come first. It records the exception,
            ' cancellation flag and user state that RaiseExceptionIfNecessary checks later in
            ' Result.
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's array reference with no copy and no check. If it is Nothing,
            ' Result throws NullReferenceException once the base checks pass, and an empty array
            ' fails as noted on the field.
            Me.results = results
        End Sub

        '''<remarks/>
        Public ReadOnly Property Result As Backend_Rv_Result_RaadpleegVoertuig
            Get
                ' This throws before results is touched. A cancelled call raises
                ' InvalidOperationException, and a failed call raises TargetInvocationException
                ' with the original error as its inner exception. Callers must check Error and
                ' Cancelled first, or read Result inside a Try.
                Me.RaiseExceptionIfNecessary()
                ' results(0) holds the call's return value. CType throws InvalidCastException if
                ' it holds another type, and a Nothing entry comes back as Nothing rather than
                ' failing.
                Return CType(Me.results(0), Backend_Rv_Result_RaadpleegVoertuig)
            End Get
        End Property
    End Class

End Namespace
