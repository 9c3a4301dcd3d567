' Sets up the fee-payment form in two steps that must run in order: Init stores the caller's menu,
' application and parameter objects and picks the company code, then builds the designer
' components. InitControls, which relies on the oMenu and oApp fields set by Init, fills the two
' combo boxes from small in-memory tables and gives every edit and check control its translated
' label, display format and allowed range. It then runs the "InitControls" script hook, all inside
' one error handler bracketed by begin/end-init calls.
Partial Public Class FRMCGPEFT
    Inherits FRM__CHIL

#Region "DichChiamata"
    ''' <summary>
    ''' Returns True on every path; the menu and parameter objects are kept in fields so that
    ''' InitControls and the rest of the form can reach the application through them.
    ''' </summary>
    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        ' An empty Ditta falls back to the application's current company, so Init(menu, param)
        ' leaves DittaCorrente equal to oApp.Ditta.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        GctlTipoDoc = ""      'Serve per istanziare la chiave documento solo per i documenti della generazione
        InitializeComponent()
        ' Runs after InitializeComponent so the designer's size becomes the smallest size the user
        ' can shrink the form to; before it, Size would still be the default.
        MinimumSize = Size

        Return True
    End Function
#End Region


    Public Overridable Sub InitControls()
        ' The matching call with True comes after the Try block, so it runs even when a setup step
        ' throws and the error is handled below.
        InitControlsBeginEndInit(Me, False)
        Try
            ' Each combo is bound to a two-column table: DisplayMember "val" shows the text and
            ' ValueMember "cod" gives the integer stored, so picking "Provvigioni" yields 2.
            Dim dt As DataTable
            dt = New DataTable
            dt.Columns.Add("cod", GetType(Integer))
            dt.Columns.Add("val", GetType(String))
            dt.Rows.Add(1, "Professionista")
            dt.Rows.Add(2, "Provvigioni")
            ' Marks the added rows as unchanged before the table is handed to the combo as its
            ' data source.
            dt.AcceptChanges()
            cb7tipo.DataSource = dt
            cb7tipo.DisplayMember = "val"
            cb7tipo.ValueMember = "cod"
            ' A fresh table is needed because the first one is now bound to cb7tipo; adding rows
            ' to it would change that combo's list too.
            dt = New DataTable
            dt.Columns.Add("cod", GetType(Integer))
            dt.Columns.Add("val", GetType(String))
            dt.Rows.Add(0, "Nessuna forma assicurativa")
            dt.Rows.Add(101, "Fondo Pensioni Lavoratori Dip.")
            dt.Rows.Add(102, "Artigiani")
            dt.Rows.Add(103, "Commercianti")
            dt.Rows.Add(104, "CD-CM")
            dt.Rows.Add(105, "Versamenti Volontari")
            dt.Rows.Add(106, "Versamenti Figurativi (CIG, ecc.)")
            dt.Rows.Add(201, "Dip. Enti locali e Amminist. Stato")
            dt.Rows.Add(301, "Dottori commercialisti")
            dt.Rows.Add(302, "Ragionieri")
            dt.Rows.Add(303, "Ingegneri e Architetti")
            dt.Rows.Add(304, "Geometri")
            dt.Rows.Add(305, "Avvocati")
            dt.Rows.Add(306, "Consulenti del Lavoro")
            dt.Rows.Add(307, "Notai")
            dt.Rows.Add(308, "Medici")
            dt.Rows.Add(309, "Farmacisti")
            dt.Rows.Add(310, "Veterinari")
            dt.Rows.Add(311, "Chimici")
            dt.Rows.Add(312, "Agronomi")
            dt.Rows.Add(313, "Geologi")
            dt.Rows.Add(314, "Attuari")
            dt.Rows.Add(315, "Infer.profess, Assist.sanit, Vigil.infanz.")
            dt.Rows.Add(316, "Psicologi")
            dt.Rows.Add(317, "Biologi")
            dt.Rows.Add(318, "Periti Industriali")
            dt.Rows.Add(319, "Agrotecnici, Periti Agrari")
            dt.Rows.Add(320, "Giornalisti")
            dt.Rows.Add(321, "Spedizionieri (sino al 31-12-1998)")
            dt.AcceptChanges()
            cb7codass.DataSource = dt
            cb7codass.DisplayMember = "val"
            cb7codass.ValueMember = "cod"

            ' Amount fields share the application's currency format (FormatImporti).
            edRitpreperpag.NTSSetParam(oMenu, oApp.Tr(Me, 128230022906448609, "Ritenuta prev. a carico percipiente pagata"), oApp.FormatImporti)
            edRitpreditpag.NTSSetParam(oMenu, oApp.Tr(Me, 128230022906604782, "Ritenuta prev. a carico ditta pagata"), oApp.FormatImporti)
            edImppag.NTSSetParam(oMenu, oApp.Tr(Me, 128230022906760955, "Importo pagato"), oApp.FormatImporti)
            edRitpag.NTSSetParam(oMenu, oApp.Tr(Me, 128230022906917128, "Ritenuta fiscale pagata"), oApp.FormatImporti)

            edDatPag.NTSSetParam(oMenu, oApp.Tr(Me, 128230022907073301, "Data pagamento"), True)

            ' Percentage fields use FormatSconti, and the last three arguments pair a width with a
            ' lower and upper bound. Here that is 6 and 0 to 100; further down it is 9 digits up
            ' to 999999999 for the notula number and 4 digits from 1900 to 2099 for the year.
            edPercomp.NTSSetParam(oMenu, oApp.Tr(Me, 128230022907229474, "Percentuale compenso"), oApp.FormatSconti, 6, 0, 100)
            edPerrite.NTSSetParam(oMenu, oApp.Tr(Me, 128230022907385647, "Percentuale ritenute"), oApp.FormatSconti, 6, 0, 100)
            edPrpercomp.NTSSetParam(oMenu, oApp.Tr(Me, 128230022907541820, "Percentuale compensi ai fini previdenziali"), oApp.FormatSconti, 6, 0, 100)
            ed7alicom.NTSSetParam(oMenu, oApp.Tr(Me, 128230022907697993, "Percentuale cassa commercialisti"), oApp.FormatSconti, 6, 0, 100)
            ' Unlike the other percentages, these two use a fixed four-decimal format rather than
            ' FormatSconti.
            edPrperritedit.NTSSetParam(oMenu, oApp.Tr(Me, 128230022907854166, "Percentuale rit. prev. carico ditta"), "0.0000", 6, 0, 100)
            edPrperriteper.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908010339, "Percentuale rit. prev. carico percipiente"), "0.0000", 6, 0, 100)

            edTotdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908166512, "Totale da pagare"), oApp.FormatImporti)
            edPrritenutper.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908322685, "Ritenute prev. carico percipiente"), oApp.FormatImporti)
            edPrritenutdit.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908478858, "Ritenute prev. carico ditta"), oApp.FormatImporti)
            edAltriprev.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908635031, "Altri previdenziali"), oApp.FormatImporti)
            edRitenut.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908791204, "Ritenuta fiscale"), oApp.FormatImporti)
            ed7quopro.NTSSetParam(oMenu, oApp.Tr(Me, 128230022908947377, "Quota provv. non sogg. a RA"), oApp.FormatImporti)
            edNettoimp.NTSSetParam(oMenu, oApp.Tr(Me, 128230022909103550, "Netto imponibile IRPEF"), oApp.FormatImporti)
            edCompens.NTSSetParam(oMenu, oApp.Tr(Me, 128230022909259723, "Compenso"), oApp.FormatImporti)
            ed7totfat.NTSSetParam(oMenu, oApp.Tr(Me, 128230022909415896, "Totale fattura"), oApp.FormatImporti)
            ed7noncon.NTSSetParam(oMenu, oApp.Tr(Me, 128230022909572069, "Non sogg. riten. per reg. conv."), oApp.FormatImporti)
            edNonsoggiva.NTSSetParam(oMenu, oApp.Tr(Me, 128230022909728242, "Cassa commercialisti"), oApp.FormatImporti)
            edNonsogg.NTSSetParam(oMenu, oApp.Tr(Me, 128230022909884415, "Non soggetti"), oApp.FormatImporti)
            edIva.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910040588, "Totale IVA"), oApp.FormatImporti)

            ed7alipre.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910196761, "Aliquota contributi previdenziali"), oApp.FormatSconti, 6, 0, 100)
            ed7imppre.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910352934, "Imponibile previdenziale"), oApp.FormatImporti)

            ed7finatt.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910509107, "Data fine attività"), True)
            ed7inatt.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910665280, "Data inizio attività"), True)
            ed7numnot.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910821453, "Numero notula"), "0", 9, 0, 999999999)
            ' The series field's maximum length comes from CLN__STD.SerieMaxLen, so it follows the
            ' shared series length.
            ed7alfnot.NTSSetParam(oMenu, oApp.Tr(Me, 128230022910977626, "Serie notula"), CLN__STD.SerieMaxLen, False)
            ed7datnot.NTSSetParam(oMenu, oApp.Tr(Me, 128230022911133799, "Data notula"), True)

            ' The check boxes store the strings "S" and "N" for their two states instead of a
            ' Boolean.
            ckRicfatt.NTSSetParam(oMenu, oApp.Tr(Me, 128230022911289972, "Ricevuta parcella"), "S", "N")
            ckAvvparc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022911446145, "Avviso di parcella/notula"), "S", "N")

            ed7ritpre.NTSSetParam(oMenu, oApp.Tr(Me, 128230022911602318, "Ritenute operate anni precedenti"), oApp.FormatImporti)
            ed7impopr.NTSSetParam(oMenu, oApp.Tr(Me, 128230022911758491, "Imponibile anni precedenti"), oApp.FormatImporti)

            ed7regsos.NTSSetParam(oMenu, oApp.Tr(Me, 128230022911914664, "Addizionale regionale sospesa"), oApp.FormatImporti)
            ed7ritsos.NTSSetParam(oMenu, oApp.Tr(Me, 128230022912070837, "Ritenute sospese per eventi eccezionali"), oApp.FormatImporti)
            ed7regtra.NTSSetParam(oMenu, oApp.Tr(Me, 128230022912227010, "Addizionale regionale trattenuta"), oApp.FormatImporti)
            ed7altsom.NTSSetParam(oMenu, oApp.Tr(Me, 128230022912383183, "Altre somme sogg. a ritenuta"), oApp.FormatImporti)
            ed7impenp.NTSSetParam(oMenu, oApp.Tr(Me, 128230022912539356, "Imposta enpals"), oApp.FormatImporti)

            ' These two fields take their lookup from the numbered tables passed in; ed7cdtri also
            ' passes False, which edCodtpco leaves at its default.
            ed7cdtri.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022912695529, "Codice tributo"), 292, False)
            ed7annoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022912851702, "Anno compenso"), "0", 4, 1900, 2099)

            edCodtpco.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022913007875, "Codice causale"), 88)

            ' The combos only receive their labels here; their lists were bound from the tables
            ' above.
            cb7tipo.NTSSetParam(oApp.Tr(Me, 128230022913164048, "Tipo"))
            cb7codass.NTSSetParam(oApp.Tr(Me, 128230022913320221, "Forma assicurativa"))

            edDatregpn.NTSSetParam(oMenu, oApp.Tr(Me, 128230022913476394, "Data registrazione in CG"), True)
            edNumregpn.NTSSetParam(oMenu, oApp.Tr(Me, 128230022913632567, "Numero registrazione in CG"))
            ' Runs last, so a script sees the fully configured controls and can change them; any
            ' exception it raises goes to the same handler.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            ' A failure at any step skips the rest of the setup, so controls after the failing
            ' line stay unconfigured while the error is reported and logged.
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub
End Class
