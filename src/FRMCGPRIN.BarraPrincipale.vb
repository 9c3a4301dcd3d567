Imports SytaVan.CLN__STD
Imports DevExpress.XtraBars

Partial Public Class FRMCGPRIN
  Inherits FRM__CHIL

  Public bChange As Boolean
  ''bSelScadFase2 serve per evidenziare il momento in cui si è lanciata la selezione degli scadenziari (Fase2) e quindi il BeforeLeaveRow non va lanciato
  ''bNuovoDaScad serve a distinguere il comando 'Nuovo' eseguito dal pulsante della toolbar oppure esternamente (in fase di pagamento)

  Public WithEvents tlbSalva As NTSBarButtonItem
  Public WithEvents tlbRipristina As NTSBarButtonItem
  Public WithEvents cbEscomp As NTSComboBox
  Public WithEvents edNumreg As NTSTextBoxNum
  Public WithEvents edDatreg As NTSTextBoxData

  Public Overridable Function SelScad(ByVal bDaDist As Boolean, ByVal bDaPt As Boolean, ByVal bDaMav As Boolean, ByVal bDaPvr As Boolean, ByVal bZoomAcconti As Boolean, ByVal bDaDistRiba As Boolean) As Boolean

    Dim cldp As New CLE__CLDP
    Dim bRet As Boolean = False 'Indica se e' andato tutto bene
    Dim nEser As Integer = 0
    Dim nProvv As Integer = 0
    Dim dsPagam As New DataSet
    Dim nCausale As Integer = 0
    Dim nCausaleSel As Integer = 0
    Dim strntPattern As String = ""
    Dim strntError As String    'Indica se si sono verificati degli errori non bloccanti nelle routines chiamate
    Dim strConto As String = " "
    Dim nConto As Integer = 0
    Dim strTableIn As String = ""
    Dim bCgPianeScad_TipoGest As Boolean = False
    Dim strAppo2 As String = ""

    Try

      Dim oRet As Object = Nothing
      ' When a custom override handles this method, its result is returned and none of the
      ' standard logic runs.
      If CheckInvokeCustomFunction(CustomClass, Me, System.Reflection.MethodBase.GetCurrentMethod, New ArrayList(New Object() {bDaDist, bDaPt, bDaMav, bDaPvr, bZoomAcconti, bDaDistRiba}), oRet) Then Return CBool(oRet)

      ' Without oClePrin there is nothing to do, and the method still reports success. With no
      ' causale, any call from an external source flag is refused.
      If oClePrin Is Nothing Then
        Return True
      ElseIf (NTSCInt(edCausale.Text)) = 0 Then
        If (bDaDist Or bDaPt Or bDaMav Or bDaPvr Or bZoomAcconti Or bDaDistRiba) Then
          Return False
        End If
      End If

      'se non si è posizionati sulla griglia contropartite non si poteva lanciare la selezione (la griglia non era abilitata)
      If grContr.ContainsFocus = False Then
        grContr.Focus()
      End If

      ''Controllo che la valuta sia a 0 (LIRE)
      ''1320/qualita
      If bZoomAcconti = False Then
        ''se non è lo zoom acconti potrebbe essere doc di pagamento con allocazione prodotto
        If grContr.ContainsFocus = False Then
          grContr.Focus()
          ''se non è stata indicata la causale è OK
          If (NTSCInt(edCausale.Text)) = 0 Then

          Else
            oApp.MsgBoxErr(oApp.Tr(Me, 128092896176200495, "Per utilizzare questa funzione è necessario posizionarsi sulla griglia contropartite"))
            Return False
          End If
        End If
      ElseIf (NTSCInt(edValuta.Text)) <> 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129200548219130860, "Per utilizzare questa funzione il documento deve essere con codice valuta uguale 0"))
        Return False
      End If

      ''verifichiamo che la colonne siano editabili (perchè verranno riempite col motore legocap per includerele modifiche)
      If pn_conto.Enabled = False Or pn_dare.Enabled = False Or pn_avere.Enabled = False Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128082343945990212, "Per utilizzare questa funzione la riga deve avere le colonne 'CONTO', 'DARE' ed 'AVERE' editabili"))
        Return False
      End If

      Me.Cursor = Cursors.WaitCursor
      ' Selezione del cliente e del tipo di contropartita
      bRet = oClePrin.SelezScadFase1(grvContr.NTSGetCurrentDataRow, bDaDist, bDaPt, bDaMav, bDaPvr, nEser, nProvv, nCausale, dsPagam, strTableIn, strntPattern, bZoomAcconti, bDaDistRiba)
      Me.Cursor = Cursors.Default

      If strntPattern <> "" Then
        oApp.MsgBoxErr(strntPattern)
      End If

      ' A false result from phase 1 stops here but still returns True. Any message has already
      ' been shown through strntPattern.
      If bRet = False Then      ' Non l' ha trovato o c'e' stato un errore
        Return True
      End If

      'se serve visualizza il file di log
      'per evitare domande inopportune
      If (bDaPt = True) And (oClePrin.LogError = True) Then
        If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128097046749282358, "Esistono dei messaggi nel file di log. Visualizzare il file?")) _
        = System.Windows.Forms.DialogResult.Yes Then
          NTSProcessStart("notepad", oClePrin.LogFileName)
        End If
      End If

      ' Punto 2 - Selezione delle scadenze e richiamo funzioni trattamento assegni e riba (lista erogazione)
      ' --------------------------------------------------------------------------------------

      If bDaDistRiba = True Then
        ''-se proviene dalla lista erogazione effetti (pagamento ri.ba.) non lancio i programmi
        '' di gestione assegni e riba, IMPOSTO OGNI RIGA COME SALDATA (PAGATA) !
        For Each dtRowScad As DataRow In dsPagam.Tables("SCADEN").Rows
          ' In the payment-list path each schedule row is marked settled, dated with the entry
          ' date and tied to the entry number from the header, without opening the schedule form.
          dtRowScad("sc_flsaldato") = "S"
          dtRowScad("sc_dtsaldato") = NTSCDate(edDatreg.Text)
          dtRowScad("sc_rgsaldato") = NTSCInt(edNumreg.Text)
        Next
        ' With rows already marked settled, both flags stay "0", so the two CBool arguments of
        ' SelezScadFase2 are False on this path.
        cldp.strPar1 = "0"
        cldp.strPar2 = "0"
      Else

        ' COSTRUISCO UN CLDP DA PASSARE AL CHIL SCADENZIARIO

        cldp.ctlPar1 = dsPagam
        cldp.dPar1 = 0
        cldp.dPar2 = 0


        If grvContr.NTSGetCurrentDataRow IsNot Nothing Then
          nConto = NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_conto"))
          strConto = NTSCStr(grvContr.NTSGetCurrentDataRow.Item("xx_conto"))
        End If


        ' Positional parameter string for FRMCGHLSC, with fields separated by "§". The order and
        ' count of the fields must match what that child form expects. The account description has
        ' any "§" replaced with a space so it cannot split into an extra field and shift the ones
        ' after it.
        cldp.strParam = nConto & "§" & (-1) & "§ §" & 0 & "§" & _
                        NTSCInt(edCausale.Text) & "§" & 0 & "§" & 0 & "§ §" & 0 & "§" & _
                        edDatreg.Text & "§" & NTSCInt(edNumreg.Text) & "§" & _
                        edDatreg.Text & "§" & _
                        oClePrin.strPnint & "§" & 0 & "§§§" & _
                        0 & "§" & 0 & "§A§" & 0 & "§" & _
                        0 & "§-1§0§0§" & strConto.Replace("§", " ") & "§0§" & IIf(oClePrin.bRitenute = True, "-1", "0").ToString & "§" & IIf(bZoomAcconti = True, "-1", "0").ToString & "§0§0§" & edCausale.Text

        'lancia scadenziario  
        oMenu.RunChild("SytaVan", "FRMCGHLSC", "", DittaCorrente, "", "BNCGHLSC", cldp, "", True, True)


        ' Se l' utente interrompe l' elaborazione, esce senza fare nulla
        '------------------------------------------------------------
        If dsPagam.Tables("SCADEN").Select("sc_flsaldato <> 'N'").Length = 0 Then
          Return False
        End If

        ' The causale and description chosen in the schedule form are applied only when the header
        ' had no causale. The Validated handlers are called directly so their logic runs even
        ' though focus never leaves the fields.
        nCausaleSel = NTSCInt(cldp.dPar5)
        strAppo2 = cldp.strPar3
        If NTSCInt(edCausale.Text) = 0 Then
          edCausale.Text = nCausaleSel.ToString
          edCausale_Validated(edCausale, Nothing)
          If strAppo2 <> "" Then
            edDescr.Text = strAppo2
          End If
          edDescr_Validated(edDescr, Nothing)
        End If

        oClePrin.PrinIsChanged = True

        grContr.Focus()

        ''gestione CG135
        If cldp.strPar1 <> "0" Then cldp.strPar1 = "-1"
        If cldp.strPar2 <> "0" Then cldp.strPar2 = "-1"

        ''# Se si è trattato di uno ZOOM ACCONTI non devo segnalare se non è stato indentificato il contropartita...
        If bZoomAcconti = False Then
          ' These checks are skipped for the advance-payment zoom. Otherwise a cash/bank account
          ' is required, a withholding account is required when bRitenute is set, and an expense
          ' account is required whenever the expense amount is not zero.
          If NTSCInt(cldp.dPar1) = 0 Then
            oApp.MsgBoxErr(oApp.Tr(Me, 129116708161308594, "Attenzione: non è stato indicato il conto cassa/banca. Elaborazione interrotta"))
            Return False
          End If

          If (NTSCInt(cldp.dPar2) = 0 And oClePrin.bRitenute = True) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 129116723020322266, "Attenzione: non è stato indicato il conto da utilizzare per rilevare eventuali ritenute su pagamenti fornitori. Elaborazione interrotta"))
            Return False
          End If

          If NTSCInt(cldp.dPar3) = 0 And Not (NTSCDec(cldp.dPar4) = 0) Then
            oApp.MsgBoxErr(oApp.Tr(Me, 129119258950703125, "Attenzione: Sono state indicare delle spese ma non è stato specificato il conto su cui rilevarle. Elaborazione interrotta"))
            Return False
          End If
        End If

        ' Read with default "0", so without the setting the flag passed to phase 2 is False.
        bCgPianeScad_TipoGest = CBool(oMenu.GetSettingBus("OPZIONI", ".", ".", "RiferimFattureinCG", "0", " ", "0"))

      End If

      ' Punto 3 - Creazione delle righe di scadenza e delle righe per eventuale incasso diretto / fattura
      ' --------------------------------------------------------------------------------------
      Me.Cursor = Cursors.WaitCursor

      ' While this flag is True, BeforeLeaveRow must not run on the rows that phase 2 creates. It
      ' is reset below and again in Finally, so an exception cannot leave it set.
      bSelScadFase2 = True

      Me.Cursor = Cursors.WaitCursor
      oClePrin.SelezScadFase2(grvContr.NTSGetCurrentDataRow, bCgPianeScad_TipoGest, nEser, nProvv, nCausale, dsPagam, strTableIn, strntPattern, NTSCInt(cldp.dPar1), NTSCInt(cldp.dPar2), CBool(cldp.strPar1), CBool(cldp.strPar2), NTSCInt(cldp.dPar3), NTSCDec(cldp.dPar4), bZoomAcconti, bDaDistRiba)

      bSelScadFase2 = False

      If strntPattern <> "" Then
        oApp.MsgBoxErr(strntPattern)
      End If

      ' After the rows are created, focus moves to the last row on the account column.
      grvContr.MoveLast()

      grvContr.FocusedColumn = pn_conto

      Me.Cursor = Cursors.Default
      DisableNewRow()
      Return True

    Catch ex As Exception
      ' After an exception the function falls through and returns False, the Boolean default.
      strntError = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      Me.Cursor = Cursors.Default
      bSelScadFase2 = False
    End Try

  End Function
  Public Overridable Sub MargineGestione(ByVal nRigaiva As Integer, ByVal nCodiva As Integer, ByVal dImponib As Decimal, ByVal strDescriva As String, ByRef dtrT As DataRow)
    Dim strErr As String = ""
    Dim T As FRMCGUSAT = Nothing

    Try

      ' Margin-scheme handling applies only to VAT registrations.
      If oClePrin.bRegistrazIva = False Then Exit Sub

      '      per minerva tipoiva
      '------------------------
      '1 fattura, 2 corrispettivo, A antirciclaggio
      'N note acrredito, 3 vendita fuoricampo, 4 acquisti, B bolla doganale
      '5 nota addebito, 6 arrotondamento, D autoconsumo, 7 storno, 8 arrotondam

      If (Not oClePrin.strTipoDocIva = "1") And (Not oClePrin.strTipoDocIva = "2") And (Not oClePrin.strTipoDocIva = "4") Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 128110138256664607, "La causale selezionata non possiede un tipo documento IVA che permette la gestione delle regime del margine. Correggere la causale impostando tale campo con 'Fattura/storno +' o 'Corrispettivo' (equiparato a fattura) o 'Nota accredito/storno -'"))
        Exit Sub
      End If


      ' Controllo del tipo registro per definire tipo documento
      '---------------------------------------------------------

      If oClePrin.strTregiva1 = "A" Or Trim(oClePrin.strTregiva2) <> "" Then
        If oClePrin.strTipoDocIva = "1" Or oClePrin.strTipoDocIva = "4" Then
          strErr = "FR"
        Else
          strErr = "NR"
        End If
      Else
        If oClePrin.strTipoDocIva = "1" Or oClePrin.strTipoDocIva = "4" Then
          strErr = "FE"
        Else
          strErr = "NE"
        End If
      End If

      '.Controllo se devo lanciare la funzione L181
      '.---------------------------------------------------------- 

      T = NTSNewFormModal("FRMCGUSAT")
      ' The dialog works on the same oClePrin and on the header DataSet dsPrin, so whatever it
      ' changes is seen by this form.
      T.oclePrin = oClePrin

      T.Init(oMenu, CType(Nothing, CLE__CLDP), DittaCorrente, Nothing)

      ''nota: gestisco lo stesso ds di testata della webform
      ''   perchè non devo lavorare su un documento vero e proprio.
      T.ds = dsPrin

      'Caricamento dati nella clePrin
      oClePrin.strUsatTipmov = strErr
      oClePrin.nUsatCodiva = nCodiva
      oClePrin.strUsatDesciva = strDescriva
      oClePrin.dUsatImporto = dImponib
      oClePrin.strUsatDescr = edDescr.Text
      oClePrin.nUsatRiga = nRigaiva

      T.ShowDialog()
      T.Dispose()

      Me.Focus()

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally

      If Not T Is Nothing Then
        T.Dispose()
      End If

      T = Nothing

    End Try

  End Sub

#Region "Evento Keyup Causale"
  Public Overridable Sub edCausale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCausale.KeyUp
    Try

      ' Alla pressione del tasto 'giù' spostiamoci sulla descrizione. Questo deve sostituire la gestione da sourcecode che funzionava solo col tasto invio
      '--------------------------------------------------------------------------------------------------------------------------------------------------
      If e.KeyData = Keys.Down And NTSCInt(edCausale.Text) > 0 Then
        edDescr.Focus()
      End If

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  Public Overridable Sub edAlfdoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edAlfdoc.KeyUp
    Try

      ' Alla pressione del tasto 'giù' spostiamoci sulla descrizione. Questo deve sostituire la gestione da sourcecode che funzionava solo col tasto invio
      '--------------------------------------------------------------------------------------------------------------------------------------------------
      If e.KeyData = Keys.Down Then
        edDescr.Focus()
      End If

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edDescr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edDescr.KeyUp
    Try

      ' Alla pressione del tasto 'giù' spostiamoci sulla griglia contropartite. Questo deve sostituire la gestione da sourcecode che funzionava solo col tasto invio
      '--------------------------------------------------------------------------------------------------------------------------------------------------
      If e.KeyData = Keys.Down Then
        grContr.Focus()
      End If

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
#End Region


  Public Overridable Sub edAlfdoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAlfdoc.TextChanged
    'se entra qua ho cambiato qualcosa
    bChange = True

  End Sub
  Public Overridable Sub edNumdoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumdoc.TextChanged
    'se entra qua ho cambiato qualcosa
    bChange = True

  End Sub
  Public Overridable Sub edDatdoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDatdoc.TextChanged
    'se entra qua ho cambiato qualcosa
    bChange = True

  End Sub

  Public Overridable Sub edDescr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDescr.TextChanged
    'se entra qua ho cambiato qualcosa
    bChange = True

  End Sub

  Public Overridable Sub edConto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edConto.TextChanged

    Dim dsappo As DataSet = Nothing
    Dim clePatb As New CLE__PATB

    ' Any edit of the account field marks the header as changed.
    bChange = True
  End Sub

  Public Overridable Sub edConto_ValidatedAndChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edConto.ValidatedAndChanged


    Dim clePatb As New CLE__PATB

    Try

      ' tento di inibire gestione salvataggio!

      If edConto.Visible Then
        bContoCambiato = True

      End If

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  Public Overridable Sub tlbNuovo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovo.ItemClick
    Try

      ' Clearing the number before Apri(True) makes the new entry start without a registration
      ' number.
      bNuovoDaScad = False
      edNumreg.Text = "0"
      Apri(True)
      Me.Cursor = Cursors.Default


    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  Public Overridable Sub tlbNuovoScad_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovoScad.ItemClick
    Try

      ' Marks this new entry as coming from the schedule path, as opposed to the plain toolbar
      ' New.
      bNuovoDaScad = True
      edNumreg.Text = "0"
      Apri(True)

      Me.Cursor = Cursors.Default


      ' After the new entry is built, it is saved when it has at least two rows with pn_riga > 0.
      ' Otherwise it is discarded through Ripristina.
      If dsPrin.Tables("PRINOT") Is Nothing Then Exit Sub
      If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length >= 2 Then
        tlbSalva_ItemClick(tlbSalva, Nothing)
      Else
        tlbRipristina_ItemClick(tlbRipristina, Nothing)
      End If


    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbApri_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApri.ItemClick
    Try

      bNuovoDaScad = False
      ' With no number typed, the date and number come from the current row of the visible filter
      ' grid.
      If (NTSCInt(edNumreg.Text) = 0) And fmFilt.Visible Then
        If Not grvFilt.NTSGetCurrentDataRow Is Nothing Then
          edDatreg.Text = NTSCDate(grvFilt.NTSGetCurrentDataRow.Item("xpn_datreg")).ToShortDateString
          edNumreg.Text = grvFilt.NTSGetCurrentDataRow.Item("xpn_numreg").ToString
        End If
      End If

      ' Only the number is checked. A zero number, whether typed or taken from the filter, stops
      ' here.
      If NTSCInt(edNumreg.Text) = 0 Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 127972779094687500, "Indicare la data ed il numero di registrazione da aprire"))
        Exit Sub
      End If

      Apri(False)

      Me.Cursor = Cursors.Default


    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbApridaNumprot_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApridaNumprot.ItemClick
    Dim nNumreg As Integer = 0
    Dim strDatreg As String = ""
    Dim nNumdoc As Integer = 0
    Dim T As FRMCGSPRO = Nothing

    Try

      cbEscomp.SelectedValue = "C" ''setta C in modo da visualizzare tutte le registrazioni

      ''-apro la maschera di selezione estremi documento
      T = NTSNewFormModal("FRMCGSPRO")
      T.Init(oMenu, CType(Nothing, CLE__CLDP), DittaCorrente, Nothing)
      T.ShowDialog()


      ' If the selection form was not confirmed, nothing is opened. Finally still disposes the
      ' form.
      If Not T.bOk Then Exit Sub

      ' An empty series is passed as a single space.
      If oClePrin.TrovaNumregFromNumprot(T.cbTiporeg.SelectedValue.ToString, NTSCInt(T.edNumereg.Text), NTSCInt(T.edAnnoIva.Text), _
                                         IIf(T.edSerie.Text = "", " ", T.edSerie.Text).ToString, _
                                         NTSCInt(T.edNumprot.Text), strDatreg, nNumreg) = True Then
        edDatreg.Text = NTSCDate(strDatreg).ToShortDateString
        edNumreg.Text = nNumreg.ToString
        bNuovoDaScad = False
        Apri(False)

        ' Date and number are written again after Apri, so the header shows the registration that
        ' was found.
        edDatreg.Text = NTSCDate(strDatreg).ToShortDateString
        edNumreg.Text = nNumreg.ToString
      Else
        oApp.MsgBoxInfo(oApp.Tr(Me, 127988925233281250, "Non è stata trovata nessuna registrazione con gli estremi indicati"))

      End If


    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      If Not T Is Nothing Then T.Dispose()

      T = Nothing
    End Try
  End Sub


  Public Overridable Sub tlbApriDaStpn_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApriDaStpn.ItemClick

    Try


    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbSalva_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSalva.ItemClick
    Try
      Salva()

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbCancella_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancella.ItemClick
    Try
      Cancella()

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbRipristina_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRipristina.ItemClick
    Try
      Ripristina()

    Catch ex As Exception
      Dim strMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

End Class
