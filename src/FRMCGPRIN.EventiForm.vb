Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__CLN
Imports SytaVan.CLD__CLN
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__TAB
Imports SytaVan.CLE__CFG
Imports SytaVan.CLE__LOGIN
Imports SytaVan.CLE__MENU
Imports SytaVan.CLE__SYS
Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    ''' <summary>
    ''' Runs once when the form loads and prepares it for use. It checks that the causale 9999 is
    ''' usable, reads the program's options into form fields and oClePrin, and sets the defaults for
    ''' the opening filters. Any error is logged through GestError and the form stays open.
    ''' </summary>
    Public Overridable Sub FRMCGPRIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dttTipmov As New DataTable

        Try
            ' With bPreload set, nothing below runs, including InitControls and the option reads.
            If bPreload Then
                Exit Sub
            End If

            'meta carica le dbcombo e le property del datagrid
            InitControls()

            ' ValCodiceDb loads causale 9999 from TABCAUC into dttTipmov. If that causale exists
            ' and its tb_tipmov is not blank, the user is warned and the form closes. The row
            ' count check keeps an empty result from throwing.
            If oMenu.ValCodiceDb("9999", DittaCorrente, "TABCAUC", "N", "", dttTipmov, "", "", "") Then
                If dttTipmov.Rows.Count > 0 Then
                    If NTSCStr(dttTipmov.Rows(0)("tb_tipmov")).Trim <> "" Then
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130813552686160205, "Attenzione!" & vbCrLf & "La causale '9999', indicata in:" & vbCrLf & " . CAUSALI CONTABILI" & vbCrLf & "deve possedere il 'Tipo movimento' --> 'Normale.'" & vbCrLf & "Correggerla prima di avviare il programma di 'Gestione Prima Nota'."))
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
            fmFilt.Dock = DockStyle.Fill
            fmFilt.Visible = False

            'Impostazione che legge il numero di registrazioni da visualizzare nella griglia dei filtri di apertura.
            nFiltMaxRow = NTSCInt(oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "FiltriApertiraMaxRow", "20", " ", "20"))

            ' Out-of-range values fall back to 20. For example, 150 becomes 20, while 0 and 100
            ' are kept.
            If nFiltMaxRow < 0 Or nFiltMaxRow > 100 Then
                nFiltMaxRow = 20
            End If

            ' This runs after the range check, so the 0 set here is kept. It applies only when
            ' IsBis() is true and SO_TYPE is neither WIN nor WINTAB.
            If IsBis() And (oApp.SO_TYPE <> "WIN" And oApp.SO_TYPE <> "WINTAB") Then nFiltMaxRow = 0

            ' The limit is built into the caption between "|" marks. For example, a limit of 20
            ' gives " (Massimo |20| registrazioni)" before translation.
            fmFilt.Text = fmFilt.Text & oApp.Tr(Me, 130270840043830543, " (Massimo |" & nFiltMaxRow.ToString & "| registrazioni)")

            cbEscomp.SelectedIndex = 0
            edEsaltro.Visible = False

            ' These options are assigned straight to Boolean flags, so the implicit conversion
            ' reads "-1" as True and "0" as False.
            oClePrin.bCalcolaScadSuABPD = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "CalcolaScadSuABPD", "0", " ", "0")
            bTestIntra = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "TestIntra", "-1", " ", "-1")
            bProponiNumPartSuRiga = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "ProponiNumPartSuRiga", "0", " ", "0")
            oClePrin.strCausNotAllow = Trim(oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "CausaliNonAmmesse", "", "", ""))
            oClePrin.bAutoCollegaScadenze = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "AutoCollegaScadenze", "-1", " ", "-1")
            oClePrin.nCodpagRDDefault = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "CodpagRDDefault", "0", " ", "0")
            oClePrin.bNoRiempiControp = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "NoRiempiControp", "0", " ", "0")
            oClePrin.bCheckDatregIVA = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "CheckDatregIVA", "0", " ", "0")

            bApriZoomPartite = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "ApriZoomPartite", "-1", " ", "-1")
            bApriZoomScadenze = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "ApriZoomScadenze", "0", " ", "0")

            bPartitaFattureDaDatdoc = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "PartitaFattureDaDatdoc", "0", " ", "0")



            ' This and the MAV, Bancoposta and declaration options below are read with "OPZIONI"
            ' as the first key instead of "BSCGPRIN".
            oClePrin.bGestPVR = oMenu.GetSettingBus("OPZIONI", ".", ".", "GestPVR", "0", " ", "0")

            ' Normalises the excluded causali list. Semicolons become commas, one trailing comma
            ' is dropped, and spaces are removed. For example, "12; 15;" becomes "12, 15," then
            ' "12, 15" and finally "12,15".
            If oClePrin.strCausNotAllow <> "" Then
                oClePrin.strCausNotAllow = oClePrin.strCausNotAllow.Replace(";", ",")
                If oClePrin.strCausNotAllow.Substring(oClePrin.strCausNotAllow.Length - 1, 1) = "," Then oClePrin.strCausNotAllow = oClePrin.strCausNotAllow.Substring(0, oClePrin.strCausNotAllow.Length - 1).Trim
                oClePrin.strCausNotAllow = oClePrin.strCausNotAllow.Replace(" ", "")
            End If

            oClePrin.strPassw = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "PasswdModregbollato", "nts", " ", "nts")
            oClePrin.bUsaDtDocPerCambioSuRegA = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "UsaDtDocPerCambioSuRegA", "0", " ", "0")

            nGiroAutomNewReg = NTSCInt(oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "GiroAutom", "2", " ", "2")) '0=No 1=Si 2=set Sec fatture
            oClePrin.bProponiIvaInded = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "ProponiIvaInded", "0", " ", "0")

            ' Restores the last state of the toolbar toggle, which FormClosing saves under RECENT.
            ' The click handler is then called directly so the restored state takes effect.
            tlbGiroIvaIndAutom.Checked = oMenu.GetSettingBus("BSCGPRIN", "RECENT", ".", "GiroAutom", "-1", " ", "-1")
            tlbGiroIvaIndAutom_ItemClick(Me, Nothing)

            nDopoSalvaProponiNuovo = NTSCInt(oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "DopoSalvaProponiNuovo", "0", " ", "2"))
            oClePrin.bControllaNumdoc = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "ControllaNumdoc", "-1", " ", "-1")
            strVisNoteConto = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "Vis_note_conto_in_doc", "N", " ", "N")
            ' GestisciEventiEntity reads this value for CALCSALDO notices. A value of 1 always
            ' shows the balance, and 2 shows it only for account types F and C.
            nVisSaldoConto = NTSCInt(oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "VisSaldoConto", "0", " ", "0")) 'Se valorizzato a 1 è possibile sbloccare tutti gli sbilanci di prima nota.
            strDataPlafondProposta = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "DataPlafondProposta", "D", " ", "D")

            bProteggiCancReg = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "ProteggiCancReg", "0", " ", "0")

            oClePrin.bGestMAV = oMenu.GetSettingBus("OPZIONI", ".", ".", "GestMAV", "0", " ", "0")
            oClePrin.bGestBancoposta = oMenu.GetSettingBus("OPZIONI", ".", ".", "GestBancoposta", "0", " ", "0")
            oClePrin.strNumCCBancoPosta = oMenu.GetSettingBus("OPZIONI", ".", ".", "NumCCBancoPosta", "", " ", "")
            oClePrin.strSeriePartitaBancoposta = oMenu.GetSettingBus("OPZIONI", ".", ".", "SeriePartitaBancoposta", " ", " ", " ")
            oClePrin.bSelDichAutomaticamente = oMenu.GetSettingBus("OPZIONI", ".", ".", "Sel_Dichiarazione_Autom", "0", " ", "0")


            ' The condition needs bit 128 in either the company or the supervisor module mask, and
            ' bit 131072 in the company mask. Every operand is evaluated. When it holds, instance
            ' ids for TTPROESEC and TTTASKS are taken and reset. FormClosing checks the same
            ' condition and resets them again with the stored ids.
            If ((oMenu.ModuliDittaDitt(DittaCorrente) And 128) <> 0 Or (oMenu.ModuliSupDittaDitt(DittaCorrente) And 128) <> 0) And (oMenu.ModuliDittaDitt(DittaCorrente) And 131072) <> 0 Then
                oClePrin.lIIttproesebappo = oMenu.GetTblInstId("TTPROESEC", False)
                oClePrin.lIItttasks = oMenu.GetTblInstId("TTTASKS", False)
                oMenu.ResetTblInstId("TTPROESEC", False, oClePrin.lIIttproesebappo)
                oMenu.ResetTblInstId("TTTASKS", False, oClePrin.lIItttasks)
            End If
            ' The filter defaults are causale 0, conto 0, and a date range from 15 days before
            ' today up to today. The selection handler is then called directly so the chosen
            ' filter type is applied.
            cbFiltTipo.SelectedValue = oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "TipoSelezInApertura", "0", " ", "0")

            edFiltCauc.Text = "0"
            edFiltConto.Text = "0"
            edFiltDataDa.Text = Date.Now.AddDays(-15).ToShortDateString
            edFiltDataA.Text = Date.Now.ToShortDateString
            cbFiltTipo_SelectedValueChanged(cbFiltTipo, Nothing)

            GctlSetRoules()

            ' In FRIENDLY mode the profession/withholding button is relabelled, and several
            ' buttons and toolbar items are hidden.
            If FRIENDLY Then
                cmdProfRitCesp.Text = oApp.Tr(Me, 130385751441235403, "Iva Diff.")
                cmdCa.Visible = False
                tlbZoomStanziamenti.Visible = False
                tlbRitenute.Visible = False
                tlbCespiti.Visible = False
                tlbIntrastat.Visible = False
                tlbOle.Visible = False

                tlbPVR.Visible = False
                tlbScadPVR.Visible = False
            End If


        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Finally also runs after the Exit Sub that follows Me.Close(), so the lookup table is
            ' disposed on every path.
            dttTipmov.Clear()
            dttTipmov.Dispose()
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs on the first activation. It resets the state, loads the company data, and can then open
    ''' a registration passed in the call parameters.
    ''' </summary>
    Public Overridable Sub FRMCGPRIN_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst
        Try
            Call SetStato(0)
            LeggiDatiDitta()
            If oCallParams IsNot Nothing Then

                ' The parameter must start with "APRI". Characters 6 to 15 hold the date. The
                ' number starts at character 17 and takes 9 characters when the string is longer
                ' than 22, or 6 otherwise. For example, a 22-character parameter reads characters
                ' 17 to 22. LeggiDatiDitta skips loading the filter grid in this case.
                If Strings.Left(oCallParams.strParam, 4) = "APRI" Then
                    cbEscomp.SelectedValue = "C"
                    edDatreg.Text = NTSCDate(Mid$(oCallParams.strParam, 6, 10).Trim()).ToShortDateString
                    If oCallParams.strParam.Length > 22 Then
                        edNumreg.Text = NTSCInt(Mid$(oCallParams.strParam, 17, 9)).ToString
                    Else
                        edNumreg.Text = NTSCInt(Mid$(oCallParams.strParam, 17, 6)).ToString
                    End If
                    Apri(False)
                End If

            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Exit Sub
    End Sub

    Public Overridable Sub FRMCGPRIN_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The body takes the height left after the header, the footer and a fixed margin of 62.
        ' For example, a 600-high form with a 100 header and an 80 footer gives 358.
        pnCorpo.Height = Me.Height - pnTestata.Height - pnPiede.Height - 62
    End Sub


    Public Overridable Sub FRMCGPRIN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The flag stays set while closing runs and is cleared in Finally, even after an early
            ' exit or an error.
            bInFormClosing = True

            ' The three toolbar states are saved as "-1" or "0" under RECENT. Load and
            ' LeggiDatiDitta read them back. They are saved before any check, so they persist even
            ' if the close is then cancelled.
            oMenu.SaveSettingBus("BSCGPRIN", "RECENT", ".", "GiroAutom", IIf(tlbGiroIvaIndAutom.Checked, "-1", "0").ToString, " ", "NS.", "...", "...")
            oMenu.SaveSettingBus("BSCGPRIN", "RECENT", ".", "VisValuta", IIf(tlbValuta.Down, "-1", "0").ToString, " ", "NS.", "...", "...")
            oMenu.SaveSettingBus("BSCGPRIN", "RECENT", ".", "RiproponiCausaleNewReg", IIf(tlbRiproponiCausaleNewReg.Down, "-1", "0").ToString, " ", "NS.", "...", "...")

            'Non è mai partito...
            If dsPrin.Tables.Count = 0 Then
                ' No tables means no data was ever loaded, so there is nothing to restore and the
                ' close goes ahead.
                Exit Sub
            End If

            If Not Ripristina() Then

                ' If Ripristina returns False, the form stays open.
                e.Cancel = True
            Else
                ' bNonValidare is set while the state resets, so GestisciEventiEntityModali
                ' ignores any request raised meanwhile. It is cleared right after.
                oClePrin.bNonValidare = True
                SetStato(0)
                oClePrin.bNonValidare = False
            End If


            If ((oMenu.ModuliDittaDitt(DittaCorrente) And 128) <> 0 Or (oMenu.ModuliSupDittaDitt(DittaCorrente) And 128) <> 0) And (oMenu.ModuliDittaDitt(DittaCorrente) And 131072) <> 0 Then
                oMenu.ResetTblInstId("TTPROESEC", False, oClePrin.lIIttproesebappo)
                oMenu.ResetTblInstId("TTTASKS", False, oClePrin.lIItttasks)
            End If

        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            bInFormClosing = False
        End Try
    End Sub


    Public Overridable Sub FRMCGPRIN_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Any error during disposal is swallowed with no log.
            dcPrin.Dispose()
            dsPrin.Dispose()
            dcIva.Dispose()
            dcFilt.Dispose()
            dsFilt.Dispose()

        Catch
        End Try
    End Sub


    Public Overridable Sub FRMCGPRIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Alt+C, with neither Ctrl nor Shift, runs the scorporo button when it is visible. The
            ' key is marked handled so it goes no further.
            If cmdScorporo.Visible = True And e.KeyCode = Keys.C And e.Control = False And _
                e.Alt = True And e.Shift = False Then
                cmdScorporo.Focus()
                cmdScorporo_Click(Me, Nothing)
                e.Handled = True
            End If

        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub



    ''' <summary>
    ''' Resolves the company and loads its data into dttDitta. It closes the form when no company
    ''' comes back, when loading fails, or when bit 128 is set in both module masks. It also
    ''' suggests a registration date and, unless an APRI call is pending, fills the opening filter
    ''' grid.
    ''' </summary>
    Public Overridable Sub LeggiDatiDitta()
        Dim retCambioDitta As Boolean
        Dim retSupervisore As Boolean
        Dim VecchiaDataSugg As Date = Nothing


        Try
            DittaCorrente = oMenu.CambioDitta(oCallParams, DittaCorrente, "BNCGPRIN", "", Moduli, ModuliExt, ModuliSup, ModuliSupExt, ModuliPtn, ModuliPtnExt, retCambioDitta, retSupervisore)

            If DittaCorrente = "" Then
                Me.Close()
                Exit Sub
            End If

            ' Company switching is shown only when CambioDitta reports both retCambioDitta and
            ' retSupervisore as True.
            If Not retCambioDitta Or Not retSupervisore Then
                tlbCambioDitta.Visible = False
            Else
                GctlSetVisEnab(tlbCambioDitta, True)
            End If

            ' Contiene piano dei conti, anagrafiche, tabcaur, tabtipval dei filtri
            If Not oClePrin.LeggiDatiDitta(DittaCorrente, dttDitta) Then
                Me.Close()
                Exit Sub
            End If

            Me.Text = oMenu.SetCaptionDitt(DittaCorrente, Me.Text)

            lbDitta.Text = dttDitta.Rows(0)("codditt").ToString & " - " & dttDitta.Rows(0)("tb_azrags1").ToString

            ' This needs bit 128 in both masks. Load's check at the top accepts either mask.
            If (oMenu.ModuliDittaDitt(DittaCorrente) And 128) <> 0 And _
                (oMenu.ModuliSupDittaDitt(DittaCorrente) And 128) <> 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129230741911914062, "Non possono essere gestite con questo programma ditte con attivi entrambi i moduli di contabilità analitica"))

                Me.Close()

                Exit Sub
            End If

            edDatreg.Text = Date.Now.ToShortDateString

            'Proponi Data su Ultima Registrazione
            If oMenu.GetSettingBus("Bscgprin", "Opzioni", ".", "ProponiUltimaDataReg", "0", " ", "0") Then
                VecchiaDataSugg = Nothing
                If cbEscomp.SelectedValue.ToString = "C" Then
                    VecchiaDataSugg = oClePrin.GetLastDatReg(DittaCorrente, NTSCInt(dttDitta.Rows(0)("tb_escomp")))
                End If
                If cbEscomp.SelectedValue.ToString = "P" Then
                    VecchiaDataSugg = oClePrin.GetLastDatReg(DittaCorrente, NTSCInt(dttDitta.Rows(0)("tb_escompp")))
                End If

                If VecchiaDataSugg <> Nothing Then
                    edDatreg.Text = VecchiaDataSugg.ToShortDateString
                End If
            End If

            ' The year selection handler is called directly to apply the year chosen above.
            cbEscomp_SelectedIndexChanged(Me, Nothing)

            nCausalePrecReg = 0

            oClePrin.bModCI = (oMenu.ModuliDittaDitt(DittaCorrente) And 128) <> 0
            ' Down is forced to False before the grid layout is saved, once, on the first company
            ' load. The saved layout therefore reflects that state. The saved RECENT value is
            ' restored only afterwards.
            tlbValuta.Down = False
            If Not bFirstReg Then
                Call GctlSaveConfigGrid()
                bFirstReg = True
            End If
            tlbValuta.Down = oMenu.GetSettingBus("BSCGPRIN", "RECENT", ".", "VisValuta", "0", " ", "0")

            tlbRiproponiCausaleNewReg.Down = oMenu.GetSettingBus("BSCGPRIN", "RECENT", ".", "RiproponiCausaleNewReg", "0", " ", "0")

            ' An APRI call opens its registration in ActivatedFirst, so the filter grid is not
            ' loaded.
            If oCallParams IsNot Nothing Then
                If Strings.Left(oCallParams.strParam, 4) = "APRI" Then

                    Exit Sub
                End If
            End If

            CaricaGrigliaFiltriApertura()

        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Works only on VAT registrations. It sets column visibility by the account's strTipsogContoCf
    ''' and forces the hidden flag columns of every MOVIVA row to fixed values. Type "R" with
    ''' register type "A" in either register shows mi_flrsm2 and sets mi_flrsm1 to "O". Type "R"
    ''' otherwise shows mi_flrsm1 and the two xx_rsm columns, and sets mi_flrsm2 to "A". Any other
    ''' type hides all four and sets both flags.
    ''' </summary>
    Public Overridable Sub SetColumnIva()
        Dim Ix As Integer = 0

        Try
            If Not oClePrin.bRegistrazIva Then Exit Sub
            grvIva.NTSSalvaCella()

            If oClePrin.bForfettario Then
                GctlSetVisEnab(mi_mista, True)
                GctlSetVisEnab(mi_codforf, True)
            Else
                mi_mista.Visible = False
                mi_codforf.Visible = False
            End If
            mi_codagr.Visible = False
            mi_topagr.Visible = False

            If oClePrin.strTipsogContoCf = "I" Or oClePrin.strTipsogContoCf = "R" Then
                If oClePrin.strTipsogContoCf = "R" Then
                    If oClePrin.strTregiva1 = "A" Or oClePrin.strTregiva2 = "A" Then
                        GctlSetVisEnab(mi_flrsm2, True)
                        mi_flrsm1.Visible = False
                        For Ix = 0 To dsPrin.Tables("MOVIVA").Rows.Count - 1
                            dsPrin.Tables("MOVIVA").Rows(Ix)("mi_flrsm1") = "O"
                        Next
                    Else
                        GctlSetVisEnab(mi_flrsm1, True)
                        mi_flrsm2.Visible = False

                        GctlSetVisEnab(xx_rsmvidim, True)
                        GctlSetVisEnab(xx_rsmdtvidim, True)
                        For Ix = 0 To dsPrin.Tables("MOVIVA").Rows.Count - 1
                            dsPrin.Tables("MOVIVA").Rows(Ix)("mi_flrsm2") = "A"
                        Next
                    End If
                Else
                    mi_flrsm1.Visible = False
                    mi_flrsm2.Visible = False
                    xx_rsmvidim.Visible = False
                    xx_rsmdtvidim.Visible = False

                    For Ix = 0 To dsPrin.Tables("MOVIVA").Rows.Count - 1
                        dsPrin.Tables("MOVIVA").Rows(Ix)("mi_flrsm1") = "O"
                        dsPrin.Tables("MOVIVA").Rows(Ix)("mi_flrsm2") = "A"
                    Next
                End If
            Else
                mi_flrsm1.Visible = False
                mi_flrsm2.Visible = False
                xx_rsmvidim.Visible = False
                xx_rsmdtvidim.Visible = False

                For Ix = 0 To dsPrin.Tables("MOVIVA").Rows.Count - 1
                    dsPrin.Tables("MOVIVA").Rows(Ix)("mi_flrsm1") = "O"
                    dsPrin.Tables("MOVIVA").Rows(Ix)("mi_flrsm2") = "A"
                Next

            End If

            ' mi_flcee is shown on every path that gets past the VAT check.
            GctlSetVisEnab(mi_flcee, True)

        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub TotDarave(ByVal bTestconto As Boolean)
        Dim rowd As DataRow
        Dim rowm As DataRow
        Dim di, di1, di2, di3 As Decimal

        di1 = 0
        di2 = 0
        di3 = 0
        di = 0

        Try
            ' The four totals start at 0 and are then taken from oClePrin.TotDarave, together with
            ' the form's currency totals.
            oClePrin.TotDarave(dFormTotdareval, dFormTotavereval, dFormImpostaVal, di, di1, di2, di3, bTestconto)


            If oClePrin.bIvaVisContoeIvaInContr And oClePrin.bRegistrazIva Then

                ' When VAT account display is on and a second register is set, rows with pn_riga
                ' from -9 to -2 are added. For tb_tipmov "E", each non reverse-charge VAT amount
                ' is then taken off the dare or avere side, according to mi_darave. For example,
                ' row -2 with dare 100, row -3 with avere 40, and a "D" VAT amount of 30 give dare
                ' +70 and avere +40.
                If CLN__STD.NTSCInt(edRegiva2.Text) <> 0 Then
                    For Each rowd In dsPrin.Tables("PRINOT").Select("pn_riga > -10 AND pn_riga < -1")
                        di = di + NTSCDec(rowd("pn_dare"))
                        di1 = di1 + NTSCDec(rowd("pn_avere"))
                    Next

                    If NTSCStr(oClePrin.dttTabcauc.Rows(0)("tb_tipmov")) = "E" Then
                        For Each rowm In dsPrin.Tables("MOVIVA").Select("xx_revcharge = 'N'")
                            If NTSCStr(rowm("mi_darave")) = "D" Then
                                di = di - NTSCDec(rowm("mi_importo"))
                            Else
                                di1 = di1 - NTSCDec(rowm("mi_importo"))
                            End If
                        Next
                    End If
                End If

            End If


            edTotDare.Text = di.ToString
            edTotAvere.Text = di1.ToString
            ' edDiff is dare minus avere, so it is 0 only when the two totals balance.
            edDiff.Text = (di - di1).ToString
            edTotimp.Text = di2.ToString
            edTotiva.Text = di3.ToString
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
