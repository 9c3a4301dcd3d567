' Sets up a child window for editing the asset movement rows (table MOVCESP) tied to one
' registration. Init stores the menu, application, call parameters and company, then builds the
' designer components. InitEntity then receives the entity and a shared DataSet from the caller,
' subscribes to the entity's events and fills MOVCESP. Load and ActivatedFirst both read oCleprin
' and dsCemo, so they rely on InitEntity having run before the form is shown. ActivatedFirst
' closes the window when the registration date conflicts with the company's last definitive asset
' runs, and FormClosing asks the entity whether closing is allowed.
#Region "Imports"

Imports SytaVan.CLN__STD
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors


#End Region

Partial Public Class FRMCGCEMO
    Inherits FRM__CHIL

#Region " Codice generato dalla Gestione Variabili di Ricerca "

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Metodo Init, utilizzato per la gestione delle variabili passate
    ''' dalla toolbar al documento (da utilizzare al posto dell'evento Load).
    ''' </summary>
    ''' <param name="Menu">E' un riferimento alla finestra che ha generato il 
    ''' documento</param>
    ''' <param name="Param">E' la collection contenente le variabili passate;
    ''' la collection è costituita da oggetti CLE__CLDP.
    ''' La dichiarazione è la seguente:
    ''' Parametri.Add("nome", "valore")</param>
    ''' <param name="Ditta">Parametro opzionale con la ditta passata dal filtro.</param>
    ''' <param name="SharedControls">Parametro opzionale; se presente indica che
    ''' il chiamante ha un datamodule che è comune anche con questo documento.</param>
    '''-----------------------------------------------------------------------------
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP _
                             , Optional ByVal Ditta As String = "" _
                             , Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        ''----------------------------Forza Riferimento all'Applicazione e Menu 
        oMenu = Menu
        ' oApp comes from the menu, so Menu must not be Nothing; every later step reads oApp for
        ' image paths, number formats and error logging.
        oApp = oMenu.App

        ''----------------------------Forza riferimento eventuali parametri 
        oCallParams = Param

        ''------------------------------ Alimentazione ditta
        If Ditta <> "" Then
            ' An explicit company from the filter takes precedence; an empty string means none was
            ' passed, so the application's current company is used.
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""
        InitializeComponent()
        ' The size the designer gives the form becomes its minimum, so the user can enlarge the
        ' window but not shrink it below the designed layout.
        MinimumSize = Size

        ' There is no Try block here, so any failure in InitializeComponent reaches the caller
        ' instead of returning False.
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Must run after Init, because DittaCorrente is read below, and before the form loads. The
    ''' DataSet is the caller's own, so changes made to MOVCESP here are visible to the caller.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef clePrin As CLECGPRIN, ByRef ds As DataSet)

        Try
            ' The cast to CLE__BASN requires clePrin to derive from it; otherwise the cast error
            ' goes to the Catch and no events are received.
            oCleprin = clePrin
            ' serve per ricevere i TRIGGER LANCIATI DALLA CLASSE CLE__BASN 

            AddHandler CType(oCleprin, CLE__BASN).RemoteEvent, AddressOf Me.GestisciEventiEntity

            Me.dsCemo = ds


            ' The entity fills MOVCESP for the company chosen in Init.
            oCleprin.SetDataTableCESPITI(Me.DittaCorrente, dsCemo.Tables("MOVCESP"))


            dcCemo.DataSource = dsCemo.Tables("MOVCESP")


            ' Marks the loaded rows as unchanged, so only the user's later edits appear as pending
            ' changes in the DataSet.
            dsCemo.AcceptChanges()

        Catch Ex As Exception
            ' Errors are logged and shown, and the form stays open with whatever state was set
            ' before the failure.
            GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub InitControls()
        ' This call is paired with the one at the end that passes True. That closing call sits
        ' outside the Try, so it runs even when setup fails.
        InitControlsBeginEndInit(Me, False)
        Try
            ' This inner Try ignores any failure while assigning toolbar images, so a missing
            ' image directory does not stop the rest of the setup.
            Try

                ' Each path is ChildImageDir plus a backslash and a file name.
                tlbNuovo.GlyphPath = oApp.ChildImageDir + "\new.gif"
                tlbSalva.GlyphPath = oApp.ChildImageDir + "\save.gif"
                tlbCancella.GlyphPath = oApp.ChildImageDir + "\delete.gif"
                tlbRipristina.GlyphPath = oApp.ChildImageDir + "\restore.gif"
                tlbZoom.GlyphPath = oApp.ChildImageDir + "\zoom.gif"
                tlbFiscale.GlyphPath = oApp.ChildImageDir + "\forn.gif"
                tlbCivilistico.GlyphPath = oApp.ChildImageDir + "\clie.gif"
                tlbEsci.GlyphPath = oApp.ChildImageDir + "\exit.gif"

            Catch ex As Exception
            End Try

            tlbMain.NTSSetToolTip()

            Dim dtb As DataTable
            Dim dtbCIVIL As DataTable

            ' This is a lookup table whose string code "cod" is the stored value and whose text
            ' "val" is displayed; the combo below binds it that way round.
            dtb = New DataTable
            dtb.Columns.Add("cod", GetType(System.String))
            dtb.Columns.Add("val", GetType(System.String))

            dtb.Rows.Add(New Object() {"0", "(Nessuno)"})
            dtb.Rows.Add(New Object() {"1", "Normale"})
            dtb.Rows.Add(New Object() {"2", "Anticipato"})
            dtb.Rows.Add(New Object() {"3", "Accelerato"})
            dtb.Rows.Add(New Object() {"4", "Ridotto"})
            dtb.Rows.Add(New Object() {"5", "Simulato"})
            dtb.Rows.Add(New Object() {"6", "Mannaia"})
            dtb.Rows.Add(New Object() {"7", "Spesabile"})
            dtb.AcceptChanges()

            ' Holds the same eight entries as the fiscal table but is a separate instance, so each
            ' combo has its own DataTable.
            dtbCIVIL = New DataTable
            dtbCIVIL.Columns.Add("cod", GetType(System.String))
            dtbCIVIL.Columns.Add("val", GetType(System.String))

            dtbCIVIL.Rows.Add(New Object() {"0", "(Nessuno)"})
            dtbCIVIL.Rows.Add(New Object() {"1", "Normale"})
            dtbCIVIL.Rows.Add(New Object() {"2", "Anticipato"})
            dtbCIVIL.Rows.Add(New Object() {"3", "Accelerato"})
            dtbCIVIL.Rows.Add(New Object() {"4", "Ridotto"})
            dtbCIVIL.Rows.Add(New Object() {"5", "Simulato"})
            dtbCIVIL.Rows.Add(New Object() {"6", "Mannaia"})
            dtbCIVIL.Rows.Add(New Object() {"7", "Spesabile"})

            dtbCIVIL.AcceptChanges()


            grvCemo.NTSSetParam(oMenu, oApp.Tr(Me, 128744394077454000, "Movimenti cespiti"))
            me_codcesp.NTSSetParamNUMTabe(oMenu, "me_codcesp", 309)
            xx_codcesp.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128744394103350000, "Descrizione"), 50, True)
            ' Integer format "0", nine digits, accepted range 0 to 999999999.
            me_quant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394116142000, "Quantità"), "0", 9, 0, 999999999)

            me_tipoamm.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128744394128154000, "Tipo amm.to Fiscale"), dtb, "val", "cod")
            me_civtipoamm.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128744394166530000, "Tipo amm.to Civilistico"), dtbCIVIL, "val", "cod")
            ' Rates are percentages limited to 0..100 and use the application's amount format.
            me_aliq.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128449651212181067, "Aliquota Amm.to Fiscale"), oApp.FormatImporti, 6, 0, 100)
            me_aliqant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128454945461180000, "Aliquota Amm.to Fiscale anticipata"), oApp.FormatImporti, 6, 0, 100)
            me_civaliq.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128454945858824000, "Aliquota Amm.to Civilistico"), oApp.FormatImporti, 6, 0, 100)
            me_civaliqant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128454945873644000, "Aliquota Amm.to Civilistico anticipata"), oApp.FormatImporti, 6, 0, 100)

            ' Amount fields take only a length of 15 and no explicit range.
            me_valore.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394178386000, "Valore cespite"), oApp.FormatImporti, 15)
            me_foamm.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394198354000, "F. amm.to"), oApp.FormatImporti, 15)
            me_foamant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394211302000, "F. amm.to ant."), oApp.FormatImporti, 15)
            me_foamac.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394223158000, "F. amm.to acc."), oApp.FormatImporti, 15)
            me_amnoded.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394235794000, "F. amm.to inded."), oApp.FormatImporti, 15)
            me_amannoded.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394248586000, "F. amm.te inded. ant."), oApp.FormatImporti, 15)
            me_amacnoded.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394261690000, "F. amm.to inded. acc."), oApp.FormatImporti, 15)
            me_foamim.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394274482000, "F. amm.to inf. al min."), oApp.FormatImporti, 15)
            me_foamma.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394286962000, "F. amm.to a mannaia"), oApp.FormatImporti, 15)
            me_foamspe.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394299286000, "F. amm.to spesabile"), oApp.FormatImporti, 15)
            me_ammded.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394310986000, "F. amm.to ded."), oApp.FormatImporti, 15)
            me_amnodedf.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394323934000, "F. amm.to ind. al term."), oApp.FormatImporti, 15)
            me_plusval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394337506000, "Plusvalenze"), oApp.FormatImporti, 15)
            me_minusval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394351390000, "Minusvalenze"), oApp.FormatImporti, 15)
            me_plusvaltas.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394370578000, "Plusval. non tass."), oApp.FormatImporti, 15)
            me_minusnoded.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394384150000, "Minusval. inded."), oApp.FormatImporti, 15)
            me_valvend.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394398658000, "Valore di cessione"), oApp.FormatImporti, 15)

            me_aliqnorm.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394420342000, "Al. amm.to nor. app."), oApp.FormatImporti, 15)

            ' The checkbox stores "S" when checked and "N" when unchecked.
            me_ridinfmin.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128744394436410000, "Amm.to rid. inf al min."), "S", "N")

            me_civvalore.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394449982000, "Valore cespite C"), oApp.FormatImporti, 15)
            me_civfoamm.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394464178000, "F. amm.to C"), oApp.FormatImporti, 15)
            me_civfoamant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394478842000, "F. amm.to ant. C"), oApp.FormatImporti, 15)
            me_civfoamac.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394492258000, "F. amm.to acc. C"), oApp.FormatImporti, 15)
            me_civfoamim.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394505050000, "F. amm.to inf. min. C"), oApp.FormatImporti, 15)
            me_civfoamma.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128449558216995510, "F. amm.to a mannaia C"), oApp.FormatImporti, 15)
            me_civfoamspe.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394558870000, "F. amm.to spesabile C"), oApp.FormatImporti, 15)
            me_civplusval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394571818000, "Plusvalenze C"), oApp.FormatImporti, 15)
            me_civminusval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394587262000, "Minusvalenze C"), oApp.FormatImporti, 15)
            me_civvalvend.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744394599898000, "Valore di cessione C"), oApp.FormatImporti, 15)

            me_iva.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744393882540000, "Iva"), oApp.FormatImporti, 15)

            me_valcesced.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744393944940000, "Costo.stor.cesp.ceduto"), oApp.FormatImporti, 15)
            me_civvalcesced.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744393944940001, "Costo.stor.cesp.ceduto C"), oApp.FormatImporti, 15)

            me_riga.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128744393960072000, "Riga"), "0", 9, 0, 999999999)
            me_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128744393973644000, "Data reg."), False)
            ' The year is limited to 0..2099.
            edAnndoc.NTSSetParam(oMenu, oApp.Tr(Me, 128454951059560000, "Anno documento"), "0", 4, 0, 2099)
            edDatdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128454951059872000, "Data documento"), True)
            ' Both series fields are limited to SerieMaxLen characters.
            edAlfprot.NTSSetParam(oMenu, oApp.Tr(Me, 128454951060340000, "Serie protocollo"), SerieMaxLen, True)
            edAlfdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128454951060496000, "Serie documento"), SerieMaxLen, True)
            lbConto.NTSSetParam(oMenu, oApp.Tr(Me, 128454951060964000, "Descrizione conto cliente/fornitore"), 50, True)
            edNumpro.NTSSetParam(oMenu, oApp.Tr(Me, 128454951061276000, "Numero protocollo"), "0", 9, 0, 999999999)
            edNumdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128454951061432000, "Numero documento"), "0", 9, 0, 999999999)
            edConto.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128454951061588000, "Conto cliente/fornitore"), 3)
            edDescr.NTSSetParam(oMenu, oApp.Tr(Me, 128454951061900000, "Descrizione"), 40, True)
            edTotimpCg.NTSSetParam(oMenu, oApp.Tr(Me, 128454951062212000, "Totale imponibile da CG"), oApp.FormatImporti)
            edCausale.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128454951062836000, "Causale movimento cespite"), 72)
            edRigaregpn.NTSSetParam(oMenu, oApp.Tr(Me, 128454951062992000, "Riga registrazione prima nota"), "0", 9, 0, 999999999)
            edNumregpn.NTSSetParam(oMenu, oApp.Tr(Me, 128454951063148000, "Numero registrazione prima nota"), "0", 9, 0, 999999999)
            edDatregpn.NTSSetParam(oMenu, oApp.Tr(Me, 128454951063460000, "Data registrazione prima nota"), True)
            ' Runs the script hook after the standard setup, so a script sees the editors already
            ' configured.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        InitControlsBeginEndInit(Me, True)
    End Sub
    ''' <summary>
    ''' Clears existing bindings first, so calling this again does not bind twice. Field names take
    ''' the form Table.Column in MOVCESP and are attached through dcCemo, the same source the grid
    ''' uses, so the editors show the row current in dcCemo.
    ''' </summary>
    Public Overridable Sub Bindcontrols()

        Try


            NTSFormClearDataBinding(Me)


            edConto.NTSDbField = "MOVCESP.me_conto"
            ' The label is bound to xx_conto, the account description column in the same rows,
            ' rather than to me_conto.
            lbConto.NTSDbField = "MOVCESP.xx_conto"
            edAnndoc.NTSDbField = "MOVCESP.me_anndoc"
            edDatdoc.NTSDbField = "MOVCESP.me_datdoc"
            edAlfprot.NTSDbField = "MOVCESP.me_alfprot"
            edAlfdoc.NTSDbField = "MOVCESP.me_alfdoc"
            edNumpro.NTSDbField = "MOVCESP.me_numpro"
            edNumdoc.NTSDbField = "MOVCESP.me_numdoc"
            edRigaregpn.NTSDbField = "MOVCESP.me_rigaregpn"
            edNumregpn.NTSDbField = "MOVCESP.me_numregpn"
            edDatregpn.NTSDbField = "MOVCESP.me_datregpn"
            edDescr.NTSDbField = "MOVCESP.me_descr"


            NTSFormAddDataBinding(dcCemo, Me)


        Catch Ex As Exception
            GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGCEMO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Editors must be configured before values are written into them below.
            InitControls()

            ' Shows the entity's total taxable amount as a read-only reference for the movements.
            edTotimpCg.Text = oCleprin.dCemoImportocg.ToString

            ' The fiscal view is selected by default.
            tlbFiscale.Down = True


            ' These header fields are locked and can only be viewed, not edited, in this window.
            edConto.Enabled = False
            lbConto.Enabled = False
            edDatregpn.Enabled = False
            edNumregpn.Enabled = False
            edRigaregpn.Enabled = False
            edNumdoc.Enabled = False
            edAlfdoc.Enabled = False
            edAnndoc.Enabled = False
            edDatdoc.Enabled = False
            edNumpro.Enabled = False
            edAlfprot.Enabled = False


            ' dcCemo points to the same table InitEntity assigned; the grid is then bound to
            ' dcCemo, not to the table directly.
            dcCemo.DataSource = dsCemo.Tables("MOVCESP")


            grCemo.DataSource = dcCemo

            ' Applies the control rules first; the causale check below then overrides the grid's
            ' state.
            GctlSetRoules()

            ' disabilito griglia
            If NTSCDec(edCausale.Text) = 0 Then
                ' When the causale converts to zero, the whole grid view is disabled; otherwise
                ' GctlSetVisEnab is applied to it.
                grvCemo.Enabled = False
            Else
                GctlSetVisEnab(grvCemo, False)
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGCEMO_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst
        Try
            ' Reads row 0 of dttDitta, so the company table must hold a row. The registration date
            ' fails if it is before the last calculation date, or on or before the last accounting
            ' date or the last registration date. For example, with a registration date of 31/12
            ' and tb_dtulcontce also 31/12, the form closes; if only tb_dtulcalamm were 31/12, the
            ' form would stay open. Or, unlike OrElse, evaluates all three conversions.
            If NTSCDate(oCleprin.strDatreg) < NTSCDate(oCleprin.dttDitta.Rows(0)("tb_dtulcalamm")) Or _
                NTSCDate(oCleprin.strDatreg) <= NTSCDate(oCleprin.dttDitta.Rows(0)("tb_dtulcontce")) Or _
                    NTSCDate(oCleprin.strDatreg) <= NTSCDate(oCleprin.dttDitta.Rows(0)("tb_dtulregce")) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128455506509694000, "Gestione cespiti: la data di registrazione è anteriore ad una delle ultime elaborazioni definitive cespiti (vedi anagrafica ditta). Impossibile continuare "))
                ' Closes and leaves before any control below is enabled.
                Me.Close()
                Exit Sub
            End If

            cmdCreaCesp.Enabled = False


            ' When movements already exist, the causale of the first row is shown and locked, so
            ' it cannot be changed while rows exist.
            If dsCemo.Tables("MOVCESP").Rows.Count > 0 Then
                edCausale.Text = dsCemo.Tables("MOVCESP").Rows(0).Item("me_codcamc").ToString

                edCausale.Enabled = False

            End If

            ' Runs last, after the causale and its lock are set.
            AbilitaControllifuoriGriglia()

        Catch Ex As Exception
            GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGCEMO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Ritorna la variabile Cancel che indica se il documento deve essere chiuso o meno
        Try
            ' sono in modifica o inserimento e voglio chiudere il form
            If Not oCleprin.frmCemoTestPreUnload Then
                ' Keeps the window open when the entity's pre-unload test returns False; if the
                ' test throws, Cancel stays unset and the form closes.
                e.Cancel = True
            End If

        Catch Ex As Exception
            GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbNuovo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovo.ItemClick

        Try


            ' Adds a new grid row through the grid's own routine, passing me_codcesp as the column
            ' argument.
            grvCemo.NTSNuovo("me_codcesp")


        Catch Ex As Exception
            GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
