' Loads a prima nota registration's header into the form, locks IVA-related fields for
' registrations already printed or liquidated, and handles restoring and deleting the
' registration. Apri_CaricaTestata reads the header from dsPrin and oClePrin, then writes the
' edited field values back into oClePrin. oClePrin is the state every method here shares.
' Apri_TestStampeFiscali reads bBloccaIva and grIva's enabled state, and can raise bBloccaIva
' itself. Ripristina and Cancella raise oClePrin.bNonValidare around their calls into oClePrin and
' lower it afterwards, in their Catch blocks too.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CNFG

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    ''' <summary>
    ''' Fills the header fields and returns True on success. Any exception is passed to GestError
    ''' and the function returns False, its initial value. When PRINOT has rows but none with
    ''' pn_riga &gt; 0, the default block and the row block both stay skipped, so the fields keep
    ''' whatever they already held before the values are copied back into oClePrin.
    ''' </summary>
    Public Overridable Function Apri_CaricaTestata(ByVal bRegIva As Boolean) As Boolean
        ' --------------------------------------------------
        ' Carica i dati del documento nella maschera
        ' --------------------------------------------------
        Dim dttConti As New DataTable
        ' Rate rows of the SCADEN table that match the current partita, sorted by sc_numrata.
        Dim drTmp() As DataRow
        ' The first PRINOT row with pn_riga > 0, which is the source of the header values.
        Dim drTmp1 As DataRow

        Apri_CaricaTestata = False
        Try
            ' --------------------------------------------------
            ' Carica i dati della causale nella maschera
            ' --------------------------------------------------

            Select Case oClePrin.strTregiva1
                ' Each register type code gets its own translated label; any other value,
                ' including blank, clears the label.
                Case "V"
                    lbRegiva1.Text = oApp.Tr(Me, 129110699631245100, "Vendite")
                Case "A"
                    lbRegiva1.Text = oApp.Tr(Me, 129110700262848020, "Acquisti")
                Case "C"
                    lbRegiva1.Text = oApp.Tr(Me, 129110700284099380, "Corrisp.")
                Case "S"
                    lbRegiva1.Text = oApp.Tr(Me, 129110700304725700, "Sosp.Vendite")
                Case "T"
                    lbRegiva1.Text = oApp.Tr(Me, 129110700323008120, "Sosp.Acq.")
                Case Else
                    lbRegiva1.Text = ""
            End Select

            ' The first register's number and protocol are shown even when the register is hidden
            ' by the visibility block below.
            edRegiva1.Text = oClePrin.nRegiva1.ToString
            edAlfpro1.Text = oClePrin.strAlfpro1.ToString
            edNumpro1.Text = oClePrin.nNumpro1.ToString

            ' Same mapping for the second register, with its own translation keys.
            Select Case oClePrin.strTregiva2
                Case "V"
                    lbRegiva2.Text = oApp.Tr(Me, 129110700345197040, "Vendite")
                Case "A"
                    lbRegiva2.Text = oApp.Tr(Me, 129110700363479460, "Acquisti")
                Case "C"
                    lbRegiva2.Text = oApp.Tr(Me, 129110700384887080, "Corrisp.")
                Case "S"
                    lbRegiva2.Text = oApp.Tr(Me, 129110700403638280, "Sosp.Vendite")
                Case "T"
                    lbRegiva2.Text = oApp.Tr(Me, 129110700423014520, "Sosp.Acq.")
                Case Else
                    lbRegiva2.Text = ""
            End Select

            edRegiva2.Text = oClePrin.nRegiva2.ToString
            edAlfpro2.Text = oClePrin.strAlfpro2.ToString
            edNumpro2.Text = oClePrin.nNumpro2.ToString


            'Il blocco delle maschere caricato nella daddo devo farlo qui perchè la LOAD è già terminata e
            'non verrebbe intercettato il valore di BbloccaIva che è variabile sulla singola registrazione
            ' ----------------------------------------------------------------
            'blocco dati Prima nota per scorporo iva
            'questa cosa va qui, perchè a livello di db, siccome viene salvata nella
            'intestazione della prima nota, non ci sono problemi, ma se la mettessi nella Dadd oppure nella
            'Load si incasina un po' tutto l'asset a playerellare alla modalità di lavoro.
            ' ----------------------------------------------------------------

            If oClePrin.strTregiva1.Trim = "" Then
                ' A blank register type hides the whole group for that register (label, caption,
                ' protocol and edit fields); a non-blank type shows it again, so a reload always
                ' resets visibility.
                lbRegiva1label.Visible = False
                lbRegiva1.Visible = False
                lbProt1.Visible = False
                edRegiva1.Visible = False
                edAlfpro1.Visible = False
                edNumpro1.Visible = False
            Else
                lbRegiva1label.Visible = True
                lbRegiva1.Visible = True
                lbProt1.Visible = True
                edRegiva1.Visible = True
                edAlfpro1.Visible = True
                edNumpro1.Visible = True
            End If
            ' Same rule for the second register group.
            If oClePrin.strTregiva2.Trim = "" Then
                lbRegiva2label.Visible = False
                lbRegiva2.Visible = False
                lbProt2.Visible = False
                edRegiva2.Visible = False
                edAlfpro2.Visible = False
                edNumpro2.Visible = False
            Else
                lbRegiva2label.Visible = True
                lbRegiva2.Visible = True
                lbProt2.Visible = True
                edRegiva2.Visible = True
                edAlfpro2.Visible = True
                edNumpro2.Visible = True
            End If

            ' Removes the last four characters when the caption ends with ")". This undoes the "
            ' (x)" sign suffix appended further down, so loading again does not stack the
            ' suffixes; with a one-character sign, "Conto (D)" becomes "Conto".
            If lbClifornlabel.Text.Substring(lbClifornlabel.Text.Length - 1) = ")" Then
                lbClifornlabel.Text = lbClifornlabel.Text.Substring(0, lbClifornlabel.Text.Length - 4)
            End If

            ' When strObbnpro is "N", the first protocol's series and number are disabled. They
            ' are never re-enabled here.
            If oClePrin.strObbnpro = "N" Then
                edNumpro1.Enabled = False
                edAlfpro1.Enabled = False
            End If
            ' fine blocco

            If dsPrin.Tables("PRINOT").Rows.Count = 0 Then
                ' A new registration with no PRINOT rows gets neutral defaults: zero codes, blank
                ' descriptions and a single-space alphanumeric series.
                edCausale.Text = "0"
                lbCausale.Text = ""
                edAlfdoc.Text = " "
                edNumdoc.Text = "0"
                edDatdoc.Text = ""
                edDescr.Text = ""
                edValuta.Text = "0"
                lbValuta.Text = ""
                edCambio.Text = "0"
                ' The partita year defaults to the year of the registration date, e.g. a
                ' registration dated in 2023 gives "2023".
                edAnnpar.Text = NTSCDate(edDatreg.Text).Year.ToString
                edAlfpar.Text = " "
                edNumpar.Text = "0"
                edConto.Text = "0"
                lbConto.Text = ""
                edTotdoc.Text = "0"
                edTotdocv.Text = "0"
                edCodCcos.Text = "0"

                edCodpaga.Text = "0"
                edCodbanc.Text = "0"
                lbCodpaga.Text = ""
                lbCodbanc.Text = ""

                ' With the "D" setting the plafond date follows the document date. Because
                ' edDatdoc was just cleared, this path always falls back to the registration date
                ' here. Any other setting uses the registration date directly.
                If strDataPlafondProposta = "D" Then
                    If edDatdoc.Text.Trim = "" Then
                        edDtcomPlaf.Text = edDatreg.Text
                    Else
                        edDtcomPlaf.Text = edDatdoc.Text
                    End If
                Else
                    edDtcomPlaf.Text = edDatreg.Text
                End If
                edDtcomIva.Text = edDatreg.Text

            End If

            ' Only the first row with pn_riga > 0 is used; it holds the customer/supplier line
            ' whose values fill the header.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 0 Then
                drTmp1 = dsPrin.Tables("PRINOT").Select("pn_riga > 0")(0)

                ' The causale description comes from the first row of oClePrin.dttTabcauc, not
                ' from the PRINOT row.
                edCausale.Text = drTmp1("pn_causale").ToString()
                lbCausale.Text = oClePrin.dttTabcauc.Rows(0).Item("tb_descauc").ToString
                ' An empty document series becomes a single space, matching the default used for a
                ' new registration.
                edAlfdoc.Text = IIf(drTmp1("pn_alfdoc").ToString = "", " ", drTmp1("pn_alfdoc").ToString).ToString

                edNumdoc.Text = drTmp1("pn_numdoc").ToString
                edDatdoc.Text = NTSCStr(drTmp1("pn_datdoc"))
                edDescr.Text = NTSCStr(drTmp1("pn_descr"))

                edValuta.Text = drTmp1("pn_codvalu").ToString
                ' Runs the currency field's Validated handler directly, as if the user had left
                ' the field after typing the code.
                edValuta_Validated(edValuta, Nothing)

                ' The exchange rate is passed through NTSCDec before being shown.
                edCambio.Text = NTSCDec(drTmp1("pn_cambio").ToString).ToString
                edAnnpar.Text = drTmp1("pn_annpar").ToString

                edCodCcos.Text = drTmp1("pn_codccos").ToString
                edAlfpar.Text = drTmp1("pn_alfpar").ToString
                edNumpar.Text = drTmp1("pn_numpar").ToString
                edConto.Text = drTmp1("pn_conto").ToString

                ' Looks up the account in ANAGRA; the first row found also stores its first
                ' description in oClePrin.strContoCF.
                oMenu.ValCodiceDb(drTmp1("pn_conto").ToString, DittaCorrente, "ANAGRA", "N", "", dttConti, "", "", "")
                If dttConti.Rows.Count > 0 Then
                    oClePrin.strContoCF = dttConti.Rows(0).Item("an_descr1").ToString
                    ' For an account whose an_tipo is not "S", shows the full anagraphic line:
                    ' names, address, postcode, city, province, VAT number and tax code.
                    ' Otherwise, or when the lookup finds no row, the row's own xx_conto text is
                    ' shown.
                    If dttConti.Rows(0).Item("an_tipo").ToString <> "S" Then
                        lbConto.Text = dttConti.Rows(0).Item("an_descr1").ToString & " " & dttConti.Rows(0).Item("an_descr2").ToString & " - " & dttConti.Rows(0).Item("an_indir").ToString & " - " & dttConti.Rows(0).Item("an_cap").ToString & " " & dttConti.Rows(0).Item("an_citta").ToString & " " & dttConti.Rows(0).Item("an_prov").ToString _
                                        & " - " & dttConti.Rows(0).Item("an_pariva").ToString & " - " & dttConti.Rows(0).Item("an_codfis").ToString
                    Else
                        lbConto.Text = drTmp1("xx_conto").ToString
                    End If
                Else
                    lbConto.Text = drTmp1("xx_conto").ToString
                End If

                ' A pn_darave of "D" takes the document total from the debit columns. Any other
                ' value takes it from the credit columns, in both base and foreign currency.
                If drTmp1("pn_darave").ToString = "D" Then
                    edTotdoc.Text = drTmp1("pn_dare").ToString
                    edTotdocv.Text = drTmp1("pn_dareval").ToString
                Else
                    edTotdoc.Text = drTmp1("pn_avere").ToString
                    edTotdocv.Text = drTmp1("pn_avereval").ToString
                End If
                ' For an IVA registration, both competence dates come from the first MOVIVA row.
                ' Otherwise they are proposed with the same plafond rule used for a new
                ' registration.
                If oClePrin.bRegistrazIva Then
                    edDtcomPlaf.Text = dsPrin.Tables("MOVIVA").Rows(0).Item("mi_dtcomplaf").ToString
                    edDtcomIva.Text = dsPrin.Tables("MOVIVA").Rows(0).Item("mi_dtcomiva").ToString
                Else
                    If strDataPlafondProposta = "D" Then
                        If edDatdoc.Text.Trim = "" Then
                            edDtcomPlaf.Text = edDatreg.Text
                        Else
                            edDtcomPlaf.Text = edDatdoc.Text
                        End If
                    Else
                        edDtcomPlaf.Text = edDatreg.Text
                    End If
                    edDtcomIva.Text = edDatreg.Text
                End If

                drTmp1 = Nothing

                ' Evidenzia che la riga è di tipo dare/avere
                lbClifornlabel.Text &= " (" & oClePrin.strSegnoContoCf & ")"

                ' Filters the PRINOT rows for the same account and partita (year, series, number).
                ' The numeric parts are passed through NTSCInt and the series is quoted.
                dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_conto = " & NTSCInt(edConto.Text).ToString & " AND pn_annpar = " & NTSCInt(edAnnpar.Text).ToString & " AND pn_alfpar = '" & edAlfpar.Text & "' AND pn_numpar = " & NTSCInt(edNumpar.Text).ToString)

                ' Carica la tabella delle scadenze
                drTmp = dsPrin.Tables("SCADEN").Select("sc_conto = " & NTSCInt(edConto.Text) & " AND sc_annpar = " & NTSCInt(edAnnpar.Text) & " AND sc_alfpar = " & CStrSQL(edAlfpar.Text) & " AND sc_numpar = " & NTSCInt(edNumpar.Text), "sc_numrata")
                If drTmp.Length > 0 Then
                    edCodpaga.Text = drTmp(0).Item("sc_codpaga").ToString
                    edCodbanc.Text = drTmp(0).Item("sc_codbanc").ToString
                    edCodpaga_Validated(edCodpaga, Nothing)
                    edCodbanc_Validated(edCodbanc, Nothing)
                End If

            Else ' solo testata
                ' With no detail row, only the two competence dates already in the form are stored
                ' in oClePrin.
                oClePrin.strDtcomplaf = edDtcomPlaf.Text
                oClePrin.strDtcomiva = edDtcomIva.Text
            End If
            ' setta la testata
            With oClePrin
                ' Copies the header fields back into oClePrin. Numeric fields go through NTSCInt
                ' or NTSCDec, so oClePrin holds typed values rather than text.
                .strAlfDoc = edAlfdoc.Text
                .lNumdoc = NTSCInt(edNumdoc.Text)
                .strDatdoc = edDatdoc.Text
                .strDescr = edDescr.Text
                .nValuta = NTSCInt(edValuta.Text)
                .dCambio = NTSCDec(edCambio.Text)

                .nAnnpar = NTSCInt(edAnnpar.Text)
                .strAlfpar = edAlfpar.Text
                .lNumpar = NTSCInt(edNumpar.Text)
                .lContoCF = NTSCInt(edConto.Text)
                .dTotDoc = NTSCDec(edTotdoc.Text)
                .dTotdocval = NTSCDec(edTotdocv.Text)
                .strDtcomplaf = edDtcomPlaf.Text
                .strDtcomiva = edDtcomIva.Text
                .nCodCcos = NTSCInt(edCodCcos.Text)
            End With

            Apri_CaricaTestata = True

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    ''' <summary>
    ''' Applies field locks for registrations that must not be changed. The bBloccaIva block runs
    ''' first, so a registration already locked has grIva disabled and never reaches the password
    ''' prompt below.
    ''' </summary>
    Public Overridable Sub Apri_TestStampeFiscali()
        Try
            ' The IVA lock disables the IVA grid, the competence dates, both registers and
            ' protocols, the account, the scorporo button and the document fields.
            If oClePrin.bBloccaIva Then
                grIva.Enabled = False
                edDtcomIva.Enabled = False
                edDtcomPlaf.Enabled = False
                edRegiva1.Enabled = False
                edRegiva2.Enabled = False
                edAlfpro1.Enabled = False
                edAlfpro2.Enabled = False
                edNumpro1.Enabled = False
                edNumpro2.Enabled = False
                edConto.Enabled = False
                cmdScorporo.Enabled = False
                edAlfdoc.Enabled = False
                edNumdoc.Enabled = False
                edDatdoc.Enabled = False
                edTotdoc.Enabled = False
                edTotdocv.Enabled = False
            End If
            ' A registration flagged as neither modifiable nor deletable loses the Delete and Save
            ' toolbar buttons, and the IVA password prompt is skipped.
            If oClePrin.bRegNonModifCanc Then
                tlbCancella.Enabled = False
                tlbSalva.Enabled = False
            Else
                ' Messaggio di informazione per le registrazioni già stampate o con una liquidazione Iva passata
                ' Siccome viene visualizzato anche con il blocco della liquidazione lo carico solo con RegnNonModifCanc = false
                If oClePrin.strPnint = "N" Then
                    ' The prompt appears only when strPnint is "N", the IVA grid is still enabled
                    ' and IVA rows exist. It also needs the registration to be already printed
                    ' (bRegsubollato) or the final liquidation date strDtLiquidef to be later than
                    ' the registration date.
                    If grIva.Enabled And dsPrin.Tables("MOVIVA").Rows.Count > 0 And (oClePrin.bRegsubollato Or CDate(oClePrin.strDtLiquidef) > NTSCDate(edDatreg.Text)) Then
                        ' The typed password is compared with strPassw without regard to case. Any
                        ' mismatch, including an empty answer, sets bBloccaIva and applies the
                        ' lock.
                        If oClePrin.strPassw.ToUpper <> oApp.InputBoxNew(oApp.Tr(Me, 127977104012187500, "La registrazione è già stampata su registro/liquidazione Iva o registro Plafond. " & vbCrLf & "(oppure esiste una liquidazione IVA successiva passata su F24)" & vbCrLf & "Digitare Password per forzare la modifica: "), "", True).ToUpper Then
                            oClePrin.bBloccaIva = True
                            grIva.Enabled = False
                            edDtcomIva.Enabled = False
                            edDtcomPlaf.Enabled = False
                            edRegiva1.Enabled = False
                            edRegiva2.Enabled = False
                            edAlfpro1.Enabled = False
                            edAlfpro2.Enabled = False
                            edNumpro1.Enabled = False
                            edNumpro2.Enabled = False
                            edConto.Enabled = False
                            cmdScorporo.Enabled = False
                            edAlfdoc.Enabled = False
                            edNumdoc.Enabled = False
                            edDatdoc.Enabled = False
                            ' In this path the totals are set read-only instead of disabled.
                            edTotdoc.Properties.ReadOnly = True
                            edTotdocv.Properties.ReadOnly = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Discards the changes and returns to Browse. It returns False when the user answers No or an
    ''' exception occurs, and True otherwise.
    ''' </summary>
    Public Overridable Function Ripristina() As Boolean
        Dim Risposta As System.Windows.Forms.DialogResult

        ' ------------------------------------------------------
        ' Ripristina le modifiche apportate alla registazione
        ' ------------------------------------------------------

        Try
            ' Se il record non è visibile ci siamo in ricerca, non serve chiedere la conferma
            If pnCorpo.Visible = False Then
                ' When the detail panel is hidden, no confirmation is asked. A new registration
                ' has its temporary data cleared with AnnullaTabregb before switching to Browse.
                If oClePrin.bNew Then
                    oClePrin.AnnullaTabregb()
                End If
                ' bNonValidare is raised only for the switch to Browse and lowered straight after.
                oClePrin.bNonValidare = True
                SetStato(CLE__BASE.Stato_Documento.Browse)
                oClePrin.bNonValidare = False
                Return True
            End If

            Risposta = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127982927210156250, "Ripristinare le modifiche apportate alla registrazione?"))
            Select Case Risposta
                Case System.Windows.Forms.DialogResult.No ' Se l'utente risponde No non ripristina
                    Return False
                Case System.Windows.Forms.DialogResult.Yes
                    ' Cancella temporaneo
                    If oClePrin.bNew Then
                        ' AnnullaTabregb is called only for a new registration, before
                        ' oClePrin.Ripristina restores the data.
                        oClePrin.AnnullaTabregb()
                    End If
                    ' The causale field is enabled again before restoring, so it is not left
                    ' disabled in Browse.
                    edCausale.Enabled = True
                    oClePrin.bNonValidare = True
                    oClePrin.Ripristina()
                    oClePrin.bNonValidare = False
                    SetStato(CLE__BASE.Stato_Documento.Browse)
            End Select

            Return True
        Catch ex As Exception
            ' Lowers the flag on failure so it does not stay raised after an exception from
            ' Ripristina or SetStato.
            oClePrin.bNonValidare = False
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Deletes the current registration after permission, pre-save and confirmation checks. It then
    ''' reloads the grids and warns when an Intrastat movement is linked to the deleted entry.
    ''' </summary>
    Public Overridable Sub Cancella()
        Dim sDatreg As String
        Dim lNumreg As Integer
        Dim lNumregint As Integer
        Dim strPassordCancReg As String = ""

        Dim Risposta As System.Windows.Forms.DialogResult

        ' Registration date and number are read before deleting, so GetIntrac gets the deleted
        ' registration's values whatever the later steps do to the fields. lNumregint starts at 0
        ' and is then shown in the warning.
        sDatreg = edDatreg.Text
        lNumreg = NTSCInt(edNumreg.Text)
        lNumregint = 0

        Try

            ' Both checks must pass before the user is asked anything; TestPresalva is called with
            ' "D" for a deletion.
            If Not OperazioneConsentita() Then Return

            If Not oClePrin.TestPresalva("D") Then Return

            Risposta = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127982933370156250, "Cancellare la registrazione?"))
            Select Case Risposta
                Case System.Windows.Forms.DialogResult.No
                    ' Exit Try leaves the Try block, and with it the method, without deleting.
                    Exit Try
                Case System.Windows.Forms.DialogResult.Yes
                    'si vogliono mettere in sicurezza le cancellazioni
                    If bProteggiCancReg = True Then
                        ' When protection is on, the prompt repeats until the typed password
                        ' matches the PwdCancReg setting, compared without regard to case. A wrong
                        ' non-empty password asks again; an empty answer shows an error and aborts
                        ' the deletion.
                        Do
                            strPassordCancReg = ""
                            strPassordCancReg = oApp.InputBoxNew(oApp.Tr(Me, 128177413924193604, "Attenzione! Si sta provvedendo alla cancellazione di una registrazione contabile." & vbCrLf & vbCrLf & "Inserire la Password per sbloccare la cancellazione:"), "", True)

                            If strPassordCancReg <> "" Then

                                If UCase(strPassordCancReg) = UCase(oMenu.GetSettingBus("Bscgprin", "Opzioni", ".", "PwdCancReg", "nts", " ", "nts")) Then
                                    Exit Do 'uscita consentita dopo aver digitato correttamente la password
                                End If

                            Else
                                oApp.MsgBoxErr(oApp.Tr(Me, 128177414616394394, "Non è stata digitata (o non è valida) la password per la cancellazione delle reg. contabili."))
                                Exit Try
                            End If

                        Loop
                    End If
                    '-----------------------

                    oClePrin.bNonValidare = True

                    'cancellazione della registrazione di PrimaNota
                    If oClePrin.Salva("D") = False Then
                        ' Salva("D") performs the deletion. The flag is lowered on both outcomes,
                        ' and only a successful deletion resets the form.
                        oClePrin.bNonValidare = False
                    Else

                        oClePrin.bNonValidare = False

                        ' Svuota e ricostruisce le griglie
                        SetStato(CLE__BASE.Stato_Documento.Browse)
                        ' Carica nuovamente la Griglia indicizzata
                        CaricaGrigliaFiltriApertura()
                        ' After the grids are rebuilt, GetIntrac is checked with the saved date
                        ' and number. When it returns True, the message shows lNumregint and
                        ' reminds the user to realign the archives.
                        If oClePrin.GetIntrac(sDatreg, lNumreg, lNumregint) Then
                            oApp.MsgBoxInfo(oApp.Tr(Me, 131014096969690359, _
                                                    "Attenzione!" & vbCrLf & _
                                                    "Il movimento Intrastat N° '|" & lNumregint.ToString & "|'" & vbCrLf & _
                                                    "Risulta essere collegato alla registrazione di Prima Nota appena eliminata." & vbCrLf & _
                                                    "Ricordarsi di allineare gli archivi appena possibile."))
                        End If

                    End If

            End Select

        Catch ex As Exception
            ' Lowers the flag on failure before the error is passed to GestError.
            oClePrin.bNonValidare = False
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
End Class
