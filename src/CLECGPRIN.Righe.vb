''' <summary>The tables of dsPrin, the validation of the journal and VAT rows through the DataTable events, totals and VAT.</summary>
Partial Public Class CLECGPRIN

   ''' <summary>
   ''' The VAT row edited last; TestPreSalvaRigaIva checks only this row.
   ''' </summary>
   Protected drIvaCorrente As DataRow
   ''' <summary>
   ''' Once set, the cash-accounting warning is not shown again.
   ''' </summary>
   Protected bIvaCassaAvvisata As Boolean
   ''' <summary>
   ''' Set while a ColumnChanged handler writes other columns of the row. Through NonValidare, it
   ''' stops the handlers from reacting to their own writes; for example, pn_dare written by
   ''' ImpostaImportoLocale does not run the pn_dare case again.
   ''' </summary>
   Private bInCalcolo As Boolean

#Region "Tabelle"
   ''' <summary>
   ''' Each entry is TABLE|name:type[=default] .... For example, pn_darave:S=D defaults to D, and
   ''' pn_alfdoc:S=_ defaults to a single space. The handlers compare lower-cased names, so the
   ''' upper-case MOVIVA names still match.
   ''' </summary>
   Private Shared ReadOnly strColonne As String() = {
      "PRINOT|pn_riga:I pn_csriga:I pn_conto:I xx_conto:S pn_dare:D pn_avere:D pn_dareval:D pn_avereval:D pn_importo:D pn_impval:D pn_darave:S=D " &
         "xx_importoda:D xx_impvalda:D pn_datini:T pn_datfin:T pn_dtvaluta:T pn_descr:S pn_numpar:I pn_annpar:I pn_alfpar:S=_ pn_controp:I xx_descontrop:S " &
         "xx_desriga:S pn_descauc:S pn_codvalu:I xx_desvalu:S pn_cambio:D pn_movincp:I pn_movcron:I pn_codstsa:I xx_descss:S xx_tipoop:I pn_causale:I " &
         "pn_alfdoc:S=_ pn_numdoc:I pn_datdoc:T pn_codccos:I pn_escomp:I pn_partite:S=N pn_scadenz:S=N pn_tipmovr:I pn_tipmovc:S=_ xx_propobb:S=N " &
         "xx_cksegno:S=0 xx_daraved:S=_ xx_impnonm:S=N xx_autdescau:I xx_accperi:S=N xx_helpriga:S xx_tcd:S=_ xx_mastrod:I xx_flci:S=_ xx_codcacad:I xx_codcacaa:I",
      "MOVIVA|mi_riga:I MI_CONTO:I MI_DARAVE:S=A MI_CODIVA:I MI_ALIQIVA:D MI_IMPONIB:D MI_IMPONIBVAL:D MI_IMPORTO:D MI_IMPVAL:D MI_TIPACQ:S=_ MI_INDETR:D " &
         "mi_codagr:I mi_flcee:S=_ mi_flrsm1:S=_ mi_flrsm2:S=_ mi_mista:S=_ mi_codforf:I mi_topagr:I mi_dtcomiva:T mi_dtcomplaf:T mi_nospes:S=N xx_desciva:S " &
         "xx_descr1:S xx_revcharge:S=_ xx_rsmvidim:S=N xx_rsmdtvidim:T",
      "CAUCSET|cs_riga:I cs_helpriga:S cs_tipmovr:I cs_conto:I cs_darave:S=_ cs_cksegno:S=0 cs_propobb:S=N cs_tipoop:I cs_autdescau:I cs_accperi:S=N " &
         "cs_tcd:S=_ cs_mastrod:I cs_impnonm:S=N cs_tipmovc:S=_ cs_flci:S=_ cs_codcacad:I cs_codcacaa:I cs_descr:S cs_clifor:S=N",
      "SCADEN|sc_conto:I sc_annpar:I sc_alfpar:S=_ sc_numpar:I sc_numrata:I sc_codpaga:I sc_codbanc:I sc_flsaldato:S=N sc_dtsaldato:T sc_rgsaldato:I " &
         "sc_tippaga:I sc_anndist:I sc_numdist:I sc_datsca:T sc_importo:D",
      "MOVUSAT|mu_datregr:T mu_numregr:I mu_rigaregr:I mu_codusat:I xx_codusat:S mu_descr:S mu_tipmov:S=A mu_quant:D mu_importo:D xx_ceduto:S=N mu_segno:I",
      "PNNOTE|codditt:S py_datreg:T py_numreg:I py_note_1:S py_note_2:S py_note_3:S py_note_4:S py_note_5:S py_note_6:S py_note_7:S py_note_8:S",
      "RITENUT|rt_datreg:T rt_numreg:I rt_rigareg:I rt_conto:I rt_progr:I rt_7tipo:I rt_codtpco:I xx_codtpco:S rt_annpar:I rt_alfpar:S=_ rt_numpar:I " &
         "rt_datdoc:T rt_alfdoc:S=_ rt_numdoc:I rt_7annoc:I rt_7cdtri:S xx_7cdtri:S rt_percomp:D rt_perrite:D rt_7totfat:D rt_iva:D rt_nonsogg:D " &
         "rt_compens:D xx_nettoimp:D rt_ritenut:D rt_altriprev:D rt_totdoc:D rt_avvparc:S=N rt_ricfatt:S=N rt_prpercomp:D rt_7alicom:D " &
         "rt_prperritedit:D rt_prperriteper:D rt_nonsoggiva:D rt_prritenutdit:D rt_prritenutper:D rt_7noncon:D rt_7quopro:D rt_7numnot:I " &
         "rt_7alfnot:S=_ rt_7datnot:T rt_7ritsos:D rt_7impenp:D rt_7altsom:D rt_7regtra:D rt_7regsos:D rt_7impopr:D rt_7ritpre:D rt_7iniatt:T " &
         "rt_7finatt:T rt_7imppre:D rt_7alipre:D rt_7codass:I",
      "PAGCOMP|rtp_datreg:T rtp_numreg:I rtp_rigareg:I rtp_progr:I rtp_datpag:T rtp_impritenut:D rtp_imppag:D rtp_prritendit:D rtp_prritenper:D rtp_7annoc:I",
      "PRFATT|rx_datreg:T rx_numreg:I rx_rigareg:I rx_conto:I rx_datdoc:T rx_alfdoc:S=_ rx_numdoc:I rx_totdoc:D rx_iva:D rx_netto:D rx_nonsogg:D " &
         "rx_compens:D rx_ritenut:D xx_imponrit:D rx_perrite:D rx_percomp:D rx_7annoc:I rx_codrtac:I xx_codrtac:S",
      "PRINCPAG|rxp_datreg:T rxp_numreg:I rxp_rigareg:I rxp_conto:I rxp_datdoc:T rxp_alfdoc:S=_ rxp_numdoc:I rxp_perrite:D rxp_percomp:D rxp_7annoc:I " &
         "rxp_totincpag:D rxp_impcterzi:D rxp_impcasban:D rxp_concasban:I rxp_desconcb:S rxp_numregr:I rxp_datregr:T xx_totdoc:D xx_iva:D xx_netto:D " &
         "xx_nonsogg:D xx_compens:D xx_ritenut:D xx_imponrit:D xxx_codrtac:I xx_codrtac:S",
      "INCIVADIFF|id_riga:I id_datregf:T id_numregf:I id_rigaregf:I id_importo:D",
      "SALDI|rx_datdoc:T rx_alfdoc:S=_ rx_numdoc:I rx_netto:D rx_residuo:D rx_datreg:T rx_numreg:I rx_rigareg:I rt_progr:I"}

   ''' <summary>Builds a table from "name:type[=default]" items (names as the grids' FieldName) (I integer, D decimal, S text, T date; "_" stands for a blank).</summary>
   Protected Shared Function NuovaTabella(ByVal strDef As String) As DataTable
      Dim s() As String = strDef.Split("|"c)
      Dim dt As New DataTable(s(0))
      For Each strCol As String In s(1).Split(" "c)
         ' Splitting on both ":" and "=" gives a third part only when a default is written.
         Dim p() As String = strCol.Split(":"c, "="c)
         ' Letters other than I, D and T give a String column.
         Dim col As DataColumn = dt.Columns.Add(p(0), If(p(1) = "I", GetType(Integer), If(p(1) = "D", GetType(Decimal), If(p(1) = "T", GetType(Date), GetType(String)))))
         If p(1) = "I" Then col.DefaultValue = 0
         If p(1) = "D" Then col.DefaultValue = 0D
         ' Every "_" in a text default becomes a space. Date columns get no default and stay
         ' DBNull.
         If p(1) = "S" Then col.DefaultValue = If(p.Length > 2, p(2).Replace("_", " "), "")
      Next
      Return dt
   End Function

   ''' <summary>Creates the tables of dsPrin the first time and hooks the validation of the journal and VAT rows; later they are emptied.</summary>
   Protected Sub CreaTabelle()
      ' Later calls only clear rows, keeping the tables, their handlers and any table added since,
      ' such as MOVCESP. The handlers are therefore never attached twice.
      If dsPrin.Tables.Contains("PRINOT") Then
         For Each dt As DataTable In dsPrin.Tables
            dt.Clear()
         Next
         Return
      End If
      For Each strDef As String In strColonne
         dsPrin.Tables.Add(NuovaTabella(strDef))
      Next
      ' Only PRINOT and MOVIVA get their validation hooked here.
      AddHandler dsPrin.Tables("PRINOT").TableNewRow, AddressOf Prinot_TableNewRow
      AddHandler dsPrin.Tables("PRINOT").ColumnChanging, AddressOf Prinot_ColumnChanging
      AddHandler dsPrin.Tables("PRINOT").ColumnChanged, AddressOf Prinot_ColumnChanged
      AddHandler dsPrin.Tables("PRINOT").RowDeleted, AddressOf Tabella_RowDeleted
      AddHandler dsPrin.Tables("MOVIVA").TableNewRow, AddressOf Moviva_TableNewRow
      AddHandler dsPrin.Tables("MOVIVA").ColumnChanging, AddressOf Moviva_ColumnChanging
      AddHandler dsPrin.Tables("MOVIVA").ColumnChanged, AddressOf Moviva_ColumnChanged
      AddHandler dsPrin.Tables("MOVIVA").RowDeleted, AddressOf Tabella_RowDeleted
   End Sub

   Protected ReadOnly Property NonValidare As Boolean
      Get
         ' Any one of the four flags suspends the row handlers.
         Return bNonValidare Or bInApri Or bInInsertScadenze Or bInCalcolo
      End Get
   End Property

   Protected Function MaxRiga() As Integer
      Dim n As Integer = 0
      For Each dr As DataRow In dsPrin.Tables("PRINOT").Rows
         ' Deleted rows are skipped, because reading their current values throws.
         If dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached Then n = Math.Max(n, NTSCInt(dr!pn_riga))
      Next
      Return n
   End Function

   Protected Shared Function DataONull(ByVal strData As String) As Object
      ' A blank date gives DBNull, so the date column stays empty.
      If NTSCStr(strData).Trim = "" Then Return DBNull.Value
      Return NTSCDate(strData)
   End Function

   ''' <summary>Non-deductible share of a VAT amount (sign kept), rounded to the decimals of the currency.</summary>
   Protected Function QuotaIndetr(ByVal dImporto As Decimal, ByVal dPerc As Decimal, ByVal nValu As Integer) As Decimal
      ' A zero rate or amount gives 0 without rounding.
      If dPerc = 0 Or dImporto = 0 Then Return 0
      ' The share is computed on the absolute value, and the sign is put back afterwards. For
      ' example, -220 at 40% gives -88, rounded to the currency's decimals, or to the company's
      ' when nValu is 0.
      Return Math.Sign(dImporto) * ArrDblEcc(Math.Abs(dImporto) * dPerc / 100, If(nValu = 0, oApp.NDecImporti, TrovaNdec(nValu)))
   End Function
#End Region

#Region "Righe contabili (PRINOT)"
   Private Sub Prinot_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
      ' The counter never goes back. With rows 1 to 3, row 4 deleted and gnCrighe at 4, the new
      ' row gets 5, so a deleted row's number is not reused.
      gnCrighe = Math.Max(Math.Max(gnCrighe, nMaxRiga), MaxRiga()) + 1
      e.Row!pn_riga = gnCrighe
      If dttTabcauc.Rows.Count > 0 Then
         e.Row!pn_causale = NTSCInt(dttTabcauc.Rows(0)!tb_codcauc)
         e.Row!pn_descauc = NTSCStr(dttTabcauc.Rows(0)!tb_descauc)
      End If
      e.Row!pn_alfdoc = strAlfDoc : e.Row!pn_numdoc = lNumdoc : e.Row!pn_datdoc = DataONull(strDatdoc)
      e.Row!pn_escomp = nEscompCorr : e.Row!pn_codccos = nCodCcos
      ' A party year of 0 in the header means the registration year.
      e.Row!pn_annpar = If(nAnnpar = 0, NTSCDate(strDatreg).Year, nAnnpar)
      e.Row!pn_codvalu = nValuta : e.Row!pn_cambio = dCambio
   End Sub

   Private Sub Prinot_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If NonValidare Then Return
      Dim n As Integer = NTSCInt(e.ProposedValue)
      Select Case e.Column.ColumnName.ToLower
         Case "pn_conto", "pn_controp"
            If n <> 0 AndAlso LeggiConto(n) Is Nothing Then Rifiuta(e, "Conto " & n & " inesistente")
            ' The type check runs only for the account column and only when the causale step
            ' requires a type (xx_tcd).
            If e.Column.ColumnName.ToLower = "pn_conto" And n <> 0 And NTSCStr(e.Row!xx_tcd).Trim <> "" Then
               Dim dr As DataRow = LeggiConto(n)
               If dr IsNot Nothing AndAlso NTSCStr(dr!an_tipo) <> NTSCStr(e.Row!xx_tcd) Then Rifiuta(e, "Il conto " & n & " non è del tipo previsto dalla causale (" & NTSCStr(e.Row!xx_tcd) & ")")
            End If
         Case "pn_codvalu"
            If n <> 0 AndAlso oApp.DbScalar("SELECT tb_codvalu FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = @p1", strDitta, n) Is Nothing Then Rifiuta(e, "Valuta " & n & " inesistente")
         Case "pn_codstsa"
            If n <> 0 AndAlso oApp.DbScalar("SELECT sd_codstsa FROM ANADITASD WHERE codditt = @p0 AND sd_codstsa = @p1", strDitta, n) Is Nothing Then Rifiuta(e, "Sede " & n & " inesistente")
         Case "pn_darave"
            ' Anything but D or A, blank included, is refused.
            If NTSCStr(e.ProposedValue) <> "D" And NTSCStr(e.ProposedValue) <> "A" Then Rifiuta(e, "Indicare D (dare) o A (avere)")
         Case "pn_dare", "pn_avere", "xx_importoda", "pn_dareval", "pn_avereval", "xx_impvalda"
            ' Amounts are entered as positive values; pn_darave carries the side.
            If NTSCDec(e.ProposedValue) < 0 Then Rifiuta(e, "L'importo non può essere negativo")
      End Select
   End Sub

   Protected Sub Rifiuta(ByVal e As DataColumnChangeEventArgs, ByVal strMsg As String)
      oApp.MsgBoxErr(strMsg)
      ' The proposed value becomes the current one, so the edit is undone rather than raising an
      ' error.
      e.ProposedValue = e.Row(e.Column)
   End Sub

   ''' <summary>Completes a journal row after a change: descriptions, the amount on the other columns (debit/credit, signed, single amount), currency.</summary>
   Private Sub Prinot_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If NonValidare Then Return
      Dim dr As DataRow = e.Row
      ' The flag is cleared in Finally, even when a handler fails or the Case Else path returns.
      bInCalcolo = True
      Try
         Select Case e.Column.ColumnName.ToLower
            Case "pn_conto"
               Dim drC As DataRow = LeggiConto(NTSCInt(dr!pn_conto))
               dr!xx_conto = If(drC Is Nothing, "", NTSCStr(drC!an_descr1))
               If drC IsNot Nothing Then
                  dr!pn_partite = If(NTSCStr(drC!an_partite) = "S", "S", "N")
                  dr!pn_scadenz = If(NTSCStr(drC!an_scadenz) = "S", "S", "N")
                  ' Party data is copied only for the header customer/supplier account, when it is
                  ' managed by party and has no party number yet.
                  If NTSCStr(dr!pn_partite) = "S" And NTSCInt(dr!pn_numpar) = 0 And NTSCInt(dr!pn_conto) = lContoCF Then
                     dr!pn_annpar = nAnnpar : dr!pn_alfpar = strAlfpar : dr!pn_numpar = lNumpar
                  End If
                  ' The form is asked to refresh the account balance once the account is known.
                  ThrowRemoteEvent("CALCSALDO:" & NTSCStr(dr!pn_conto))
               End If
            Case "pn_controp" : dr!xx_descontrop = DescrConto(NTSCInt(dr!pn_controp))
            Case "pn_codvalu"
               dr!xx_desvalu = NTSCStr(oApp.DbScalar("SELECT tb_desvalu FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = @p1", strDitta, NTSCInt(dr!pn_codvalu)))
               ' The exchange rate is the one of the registration date.
               dr!pn_cambio = CercaCambioDiOggi(NTSCInt(dr!pn_codvalu), strDatreg)
            Case "pn_codstsa"
               dr!xx_descss = NTSCStr(oApp.DbScalar("SELECT sd_descr FROM ANADITASD WHERE codditt = @p0 AND sd_codstsa = @p1", strDitta, NTSCInt(dr!pn_codstsa)))
            ' Clearing dare on a credit row leaves the row alone: the amount is applied only when
            ' it is non-zero or the row is already a debit.
            Case "pn_dare" : If NTSCDec(dr!pn_dare) <> 0 Or NTSCStr(dr!pn_darave) = "D" Then ImpostaImportoLocale(dr, "D", NTSCDec(dr!pn_dare))
            Case "pn_avere" : If NTSCDec(dr!pn_avere) <> 0 Or NTSCStr(dr!pn_darave) = "A" Then ImpostaImportoLocale(dr, "A", NTSCDec(dr!pn_avere))
            ' The single-amount column keeps the side the row already has.
            Case "xx_importoda" : ImpostaImportoLocale(dr, NTSCStr(dr!pn_darave), NTSCDec(dr!xx_importoda))
            Case "pn_darave"
               ' Switching the side moves both the local amount and the currency amount to it.
               ImpostaImportoLocale(dr, NTSCStr(dr!pn_darave), NTSCDec(dr!xx_importoda))
               ImpostaImportoValuta(dr, NTSCStr(dr!pn_darave), NTSCDec(dr!xx_impvalda))
            ' A zero currency amount is ignored here.
            Case "pn_dareval" : If NTSCDec(dr!pn_dareval) <> 0 Then ImpostaImportoValuta(dr, "D", NTSCDec(dr!pn_dareval))
            Case "pn_avereval" : If NTSCDec(dr!pn_avereval) <> 0 Then ImpostaImportoValuta(dr, "A", NTSCDec(dr!pn_avereval))
            Case "xx_impvalda" : ImpostaImportoValuta(dr, NTSCStr(dr!pn_darave), NTSCDec(dr!xx_impvalda))
            ' Columns not listed do not mark the registration as changed.
            Case Else : Return
         End Select
         PrinIsChanged = True
      Finally
         bInCalcolo = False
      End Try
   End Sub

   Protected Shared Sub ImpostaImportoLocale(ByVal dr As DataRow, ByVal strDarave As String, ByVal dImp As Decimal)
      ' Any value other than A is treated as a debit.
      If strDarave <> "A" Then strDarave = "D"
      dr!pn_darave = strDarave
      ' For example, side A and 150 give dare 0, avere 150, pn_importo -150 and xx_importoda 150.
      dr!pn_dare = If(strDarave = "D", dImp, 0D) : dr!pn_avere = If(strDarave = "D", 0D, dImp)
      dr!pn_importo = If(strDarave = "D", dImp, -dImp) : dr!xx_importoda = dImp
   End Sub

   ''' <summary>Sets the currency amount of a row and, with an exchange rate, its amount in the company's currency.</summary>
   Protected Sub ImpostaImportoValuta(ByVal dr As DataRow, ByVal strDarave As String, ByVal dVal As Decimal)
      If strDarave <> "A" Then strDarave = "D"
      dr!pn_darave = strDarave
      dr!pn_dareval = If(strDarave = "D", dVal, 0D) : dr!pn_avereval = If(strDarave = "D", 0D, dVal)
      dr!pn_impval = If(strDarave = "D", dVal, -dVal) : dr!xx_impvalda = dVal
      ' With a rate, the local amount is currency ÷ rate at the company's decimals: 110 at 1.1
      ' gives 100. A zero rate leaves the local amounts untouched.
      If NTSCDec(dr!pn_cambio) <> 0 Then ImpostaImportoLocale(dr, strDarave, ArrDblEcc(dVal / NTSCDec(dr!pn_cambio), oApp.NDecImporti))
   End Sub

   Private Sub Tabella_RowDeleted(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
      If NonValidare Then Return
      PrinIsChanged = True
      ' Deleting a VAT row recalculates the VAT totals; deleting a journal row only marks the
      ' registration as changed.
      If sender Is dsPrin.Tables("MOVIVA") Then CalcolaTotGriIVA(dsPrin)
   End Sub

   ''' <summary>Descriptions and causale-step attributes of a row read from the database.</summary>
   Protected Sub CompletaRigaPrinot(ByVal dr As DataRow)
      dr!xx_conto = DescrConto(NTSCInt(dr!pn_conto))
      dr!xx_descontrop = DescrConto(NTSCInt(dr!pn_controp))
      ' The grid shows unsigned single amounts; the sign stays in pn_importo and pn_impval.
      dr!xx_importoda = Math.Abs(NTSCDec(dr!pn_importo)) : dr!xx_impvalda = Math.Abs(NTSCDec(dr!pn_impval))
      If NTSCInt(dr!pn_codvalu) <> 0 Then dr!xx_desvalu = NTSCStr(oApp.DbScalar("SELECT tb_desvalu FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = @p1", strDitta, NTSCInt(dr!pn_codvalu)))
      If NTSCInt(dr!pn_codstsa) <> 0 Then dr!xx_descss = NTSCStr(oApp.DbScalar("SELECT sd_descr FROM ANADITASD WHERE codditt = @p0 AND sd_codstsa = @p1", strDitta, NTSCInt(dr!pn_codstsa)))
      ' Step attributes are applied only when the row's step is found.
      Dim drCs As DataRow = StepCausale(NTSCInt(dr!pn_csriga))
      If drCs IsNot Nothing Then ApplicaStep(dr, drCs)
   End Sub

   Protected Sub ApplicaStep(ByVal dr As DataRow, ByVal drCs As DataRow)
      dr!pn_csriga = NTSCInt(drCs!cs_riga)
      dr!xx_propobb = NTSCStr(drCs!cs_propobb) : dr!xx_cksegno = NTSCStr(drCs!cs_cksegno) : dr!xx_daraved = NTSCStr(drCs!cs_darave)
      dr!xx_impnonm = NTSCStr(drCs!cs_impnonm) : dr!xx_autdescau = NTSCInt(drCs!cs_autdescau) : dr!xx_accperi = NTSCStr(drCs!cs_accperi)
      dr!xx_helpriga = NTSCStr(drCs!cs_helpriga) : dr!xx_tcd = NTSCStr(drCs!cs_tcd) : dr!xx_mastrod = NTSCInt(drCs!cs_mastrod)
      dr!xx_tipoop = NTSCInt(drCs!cs_tipoop) : dr!xx_flci = NTSCStr(drCs!cs_flci) : dr!xx_desriga = NTSCStr(drCs!cs_descr)
      dr!xx_codcacad = NTSCInt(drCs!cs_codcacad) : dr!xx_codcacaa = NTSCInt(drCs!cs_codcacaa)
      dr!pn_tipmovr = NTSCInt(drCs!cs_tipmovr) : dr!pn_tipmovc = NTSCStr(drCs!cs_tipmovc)
   End Sub

   ''' <summary>Row 0 of dt (a PRINOT clone) becomes the customer/supplier row of the header.</summary>
   Public Sub CompilaPrimaRigaPrinot(ByRef dt As DataTable)
      ' An empty clone gets a row, which is always number 1.
      If dt.Rows.Count = 0 Then dt.Rows.Add(dt.NewRow)
      Dim dr As DataRow = dt.Rows(0)
      dr!pn_riga = 1
      ' nCsrigaCF is a row index into CAUCSET, not a cs_riga value.
      Dim drCs As DataRow = dsPrin.Tables("CAUCSET").Rows(nCsrigaCF)
      dr!pn_csriga = NTSCInt(drCs!cs_riga)
      dr!pn_tipmovr = NTSCInt(drCs!cs_tipmovr) : dr!pn_tipmovc = NTSCStr(drCs!cs_tipmovc)
      dr!pn_conto = lContoCF : dr!xx_conto = strContoCF
      If dttTabcauc.Rows.Count > 0 Then dr!pn_causale = NTSCInt(dttTabcauc.Rows(0)!tb_codcauc) : dr!pn_descauc = NTSCStr(dttTabcauc.Rows(0)!tb_descauc)
      dr!pn_alfdoc = strAlfDoc : dr!pn_numdoc = lNumdoc : dr!pn_datdoc = DataONull(strDatdoc) : dr!pn_descr = strDescr
      dr!pn_codvalu = nValuta : dr!pn_cambio = dCambio : dr!pn_escomp = nEscompCorr : dr!pn_codccos = nCodCcos
      dr!pn_annpar = nAnnpar : dr!pn_alfpar = strAlfpar : dr!pn_numpar = lNumpar
      Dim drC As DataRow = LeggiConto(lContoCF)
      If drC IsNot Nothing Then dr!pn_partite = If(NTSCStr(drC!an_partite) = "S", "S", "N") : dr!pn_scadenz = If(NTSCStr(drC!an_scadenz) = "S", "S", "N")
      ' The header total and its currency amount are posted on the side given by strSegnoContoCf.
      ImpostaImporto(dr, strSegnoContoCf, dTotDoc, dTotdocval)
   End Sub

   ''' <summary>
   ''' Fills a just-added row from the causale sequence: the step after the last one used (the same step again when
   ''' it repeats, xx_tipoop 2/3, unless bSeqSuccessiva asks for the next one); past the last step only the defaults.
   ''' </summary>
   Public Sub CompilaRigaDaCaucset(ByVal bSeqSuccessiva As Boolean, ByVal dr As DataRow)
      ' Missing or deleted rows are left alone.
      If dr Is Nothing OrElse dr.RowState = DataRowState.Deleted Then Return
      Dim dtCs As DataTable = dsPrin.Tables("CAUCSET")
      Dim nUltimo As Integer = -1
      ' Rows are scanned in number order, skipping dr, and each one's step is matched to its
      ' CAUCSET index. nUltimo ends as the step of the highest-numbered row whose step is found.
      ' The inner loop expects CAUCSET to hold MAXARRAYITEM + 1 rows.
      For Each drP As DataRow In dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_csriga > 0", "pn_riga")
         If drP Is dr Then Continue For
         For i As Integer = 0 To MAXARRAYITEM
            If NTSCInt(dtCs.Rows(i)!cs_riga) = NTSCInt(drP!pn_csriga) Then nUltimo = i
         Next
      Next
      Dim nStep As Integer
      If nUltimo < 0 Then
         nStep = 0
         ' On a VAT registration, the first row skips step 0 when that is the customer/supplier
         ' step, since the header row already covers it.
         If bRegistrazIva And NTSCStr(dtCs.Rows(0)!cs_clifor) = "S" Then nStep = 1
      ElseIf Not bSeqSuccessiva And (NTSCInt(dtCs.Rows(nUltimo)!cs_tipoop) = 2 Or NTSCInt(dtCs.Rows(nUltimo)!cs_tipoop) = 3) Then
         nStep = nUltimo
      Else
         nStep = nUltimo + 1
      End If
      ' For example, with nUltimo at 0 and nCsrigaCF at 1 marked as customer/supplier, the row
      ' gets step 2.
      If bRegistrazIva And nStep = nCsrigaCF And NTSCStr(dtCs.Rows(nStep)!cs_clifor) = "S" Then nStep += 1
      ' A step past the end, or one with cs_riga 0, means no step: the row gets only the causale
      ' and the description.
      Dim drCs As DataRow = If(nStep <= MAXARRAYITEM AndAlso NTSCInt(dtCs.Rows(nStep)!cs_riga) <> 0, dtCs.Rows(nStep), Nothing)
      Dim bOld As Boolean = bNonValidare
      bNonValidare = True
      Try
         ' The step is reset first, so a row without a step does not keep an old one.
         dr!pn_csriga = 0
         If drCs IsNot Nothing Then
            ApplicaStep(dr, drCs)
            ' A cs_darave of A or B gives a credit; anything else gives a debit.
            dr!pn_darave = If(NTSCStr(drCs!cs_darave) = "A" Or NTSCStr(drCs!cs_darave) = "B", "A", "D")
         End If
         If dttTabcauc.Rows.Count > 0 Then dr!pn_causale = NTSCInt(dttTabcauc.Rows(0)!tb_codcauc) : dr!pn_descauc = NTSCStr(dttTabcauc.Rows(0)!tb_descauc)
         dr!pn_descr = DescrizioneAutomatica(NTSCInt(dr!xx_autdescau))
      Finally
         bNonValidare = bOld
      End Try
      ' The account is set after validation is back on, so it goes through the account check, the
      ' description, the party data and the balance refresh. A step without an account but marked
      ' customer/supplier takes the header account.
      Dim nConto As Integer = If(drCs Is Nothing, 0, NTSCInt(drCs!cs_conto))
      If nConto = 0 And drCs IsNot Nothing AndAlso NTSCStr(drCs!cs_clifor) = "S" Then nConto = lContoCF
      If nConto <> 0 Then dr!pn_conto = nConto
   End Sub

   ''' <summary>Row description from the header by the step's rule: 0 header description, 1 document, 2 document and account, 3 account.</summary>
   Protected Function DescrizioneAutomatica(ByVal nTipo As Integer) As String
      ' Only the ends are trimmed, so inner gaps remain: with no document number, the date and
      ' /series are separated by two spaces.
      Dim strDoc As String = (strDatdoc & " " & If(lNumdoc <> 0, lNumdoc.ToString, "") & " " & If(strAlfDoc.Trim = "", "", "/" & strAlfDoc)).Trim
      Dim s As String
      Select Case nTipo
         Case 1 : s = strDoc
         Case 2 : s = strDoc & " " & strContoCF.Trim
         Case 3 : s = strContoCF.Trim
         Case Else : s = strDescr.Trim
      End Select
      s = s.Trim
      ' An empty result becomes a single space, and longer text is cut to 255 characters.
      Return If(s = "", " ", If(s.Length > 255, s.Substring(0, 255), s))
   End Function

   ''' <summary>Totals of the registration in dsPrin: journal rows, and on a VAT registration the header account and the VAT it posts.</summary>
   Public Sub TotDarave(ByRef dTotDareVal As Decimal, ByRef dTotAvereVal As Decimal, ByRef dImpostaVal As Decimal, ByRef dTotDare As Decimal,
                        ByRef dTotAvere As Decimal, ByRef dTotImponib As Decimal, ByRef dTotIva As Decimal, ByVal bTestConto As Boolean)
      dTotDareVal = 0 : dTotAvereVal = 0 : dImpostaVal = 0 : dTotDare = 0 : dTotAvere = 0 : dTotImponib = 0 : dTotIva = 0
      If dsPrin Is Nothing OrElse Not dsPrin.Tables.Contains("PRINOT") Then Return
      ' With bTestConto, the VAT totals are recomputed first, and rows without an account are left
      ' out of the sums.
      If bTestConto Then CalcolaTotGriIVA(dsPrin)
      Dim dtRighe As DataTable
      If bRegistrazIva And dttTabcauc.Rows.Count > 0 Then
         ' On a VAT registration, the totals start from the generated rows. When nRegiva2 is set,
         ' the VAT account row is dropped from them.
         dtRighe = CostruisciRighe(True)
         If nRegiva2 <> 0 Then
            For Each dr As DataRow In dtRighe.Select("pn_csriga = " & CSRIGA_CONTOIVA)
               dr.Delete()
            Next
         End If
      Else
         ' Otherwise an empty clone is used, so only the grid rows count.
         dtRighe = dsPrin.Tables("PRINOT").Clone
      End If
      For Each dr As DataRow In RigheReali()
         dtRighe.ImportRow(dr)
      Next
      For Each dr As DataRow In dtRighe.Rows
         ' Rows deleted above are skipped.
         If dr.RowState = DataRowState.Deleted Then Continue For
         If bTestConto And NTSCInt(dr!pn_conto) = 0 Then Continue For
         dTotDare += NTSCDec(dr!pn_dare) : dTotAvere += NTSCDec(dr!pn_avere)
         dTotDareVal += NTSCDec(dr!pn_dareval) : dTotAvereVal += NTSCDec(dr!pn_avereval)
      Next
      For Each dr As DataRow In dsPrin.Tables("MOVIVA").Rows
         If dr.RowState = DataRowState.Deleted Then Continue For
         dTotImponib += NTSCDec(dr!mi_imponib) : dTotIva += NTSCDec(dr!mi_importo) : dImpostaVal += NTSCDec(dr!mi_impval)
      Next
      ' The field total is updated with the sum of the VAT rows.
      Me.dTotIva = dTotIva
   End Sub

   ''' <summary>Adds the non-deductible VAT to a contra row (manual transfer); the proposed non-deductible row is no longer needed.</summary>
   Public Sub AddIvaIndedControp(ByVal dr As DataRow)
      ' Nothing happens without non-deductible VAT, or on a generated row (pn_riga 0 or less).
      If dr Is Nothing OrElse dIvaNoDetr = 0 OrElse NTSCInt(dr!pn_riga) <= 0 Then Return
      ' Rows with step -1 are the proposed non-deductible rows; all except dr itself are removed.
      For Each drInd As DataRow In dsPrin.Tables("PRINOT").Select("pn_csriga = -1")
         If drInd IsNot dr Then drInd.Delete()
      Next
      ' The sum is signed, with debit positive. For example, a contra row of credit 500 plus 40
      ' non-deductible gives -460, that is, credit 460.
      Dim dImp As Decimal = NTSCDec(dr!pn_importo) + dIvaNoDetr, dVal As Decimal = NTSCDec(dr!pn_impval) + dIvaNoDetrVal
      Dim bOld As Boolean = bNonValidare
      bNonValidare = True
      ' The amount is written without validation, so the ColumnChanged handler does not recompute
      ' the row.
      ImpostaImporto(dr, If(dImp >= 0, "D", "A"), Math.Abs(dImp), Math.Abs(dVal))
      bNonValidare = bOld
      PrinIsChanged = True
   End Sub

   ''' <summary>Checks before deleting a journal row: virtual rows stay, rows with linked withholdings or assets need confirmation.</summary>
   Public Function TestPreGrvContrCancellaRigheCollegate(ByVal dr As DataRow) As Boolean
      ' Rows numbered below 0, or with step -2, are generated by the program.
      If NTSCInt(dr!pn_riga) < 0 Or NTSCInt(dr!pn_csriga) = -2 Then Return Errore("La riga è generata dal programma e non può essere cancellata")
      Dim strFiltro As String = "rt_rigareg = " & NTSCInt(dr!pn_riga)
      ' The confirmation defaults to No, and answering No keeps the row.
      If dsPrin.Tables("RITENUT").Select(strFiltro).Length + dsPrin.Tables("PRFATT").Select("rx_rigareg = " & NTSCInt(dr!pn_riga)).Length > 0 Then
         Return oApp.MsgBoxInfoYesNo_DefNo("Alla riga sono collegati dati di ritenute/professionisti che verranno cancellati: confermi?") = DialogResult.Yes
      End If
      Return True
   End Function

   ''' <summary>After a journal row is deleted, removes the data linked to it.</summary>
   Public Sub grvContrCancellaRigheCollegate(ByVal nRiga As Integer)
      ' Each entry names a table and the column holding the journal row number.
      For Each strFiltro As String In {"RITENUT|rt_rigareg", "PAGCOMP|rtp_rigareg", "PRFATT|rx_rigareg", "PRINCPAG|rxp_rigareg"}
         Dim s() As String = strFiltro.Split("|"c)
         For Each dr As DataRow In dsPrin.Tables(s(0)).Select(s(1) & " = " & nRiga)
            dr.Delete()
         Next
      Next
      ' MOVCESP exists only once asset movements have been used.
      If dsPrin.Tables.Contains("MOVCESP") Then
         For Each dr As DataRow In dsPrin.Tables("MOVCESP").Select("me_rigaregpn = " & nRiga)
            dr.Delete()
         Next
      End If
      PrinIsChanged = True
   End Sub

   ''' <summary>Puts the row at nPosition of the grid view (strFilter) back to its values when the registration was opened; a new row is emptied.</summary>
   Public Sub PrinRecordRipristina(ByVal nPosition As Integer, ByVal strFilter As String)
      ' The view repeats the grid's filter, so nPosition matches the grid's row.
      Dim dv As New DataView(dsPrin.Tables("PRINOT"), strFilter, "", DataViewRowState.CurrentRows)
      If nPosition < 0 Or nPosition >= dv.Count Then Return
      Dim dr As DataRow = dv(nPosition).Row
      ' Generated rows are not restored.
      If NTSCInt(dr!pn_riga) < 0 Then Return
      ' dttPrinOrig holds the rows as they were when the registration was opened; the row with the
      ' same number is copied back whole.
      Dim drOrig() As DataRow = If(dttPrinOrig Is Nothing, New DataRow() {}, dttPrinOrig.Select("pn_riga = " & NTSCInt(dr!pn_riga)))
      If drOrig.Length > 0 Then
         dr.ItemArray = drOrig(0).ItemArray
      Else
         Dim nRiga As Integer = NTSCInt(dr!pn_riga)
         For Each col As DataColumn In dr.Table.Columns
            ' Every column goes back to its NuovaTabella default, and the number is then kept and
            ' the row refilled from the causale sequence.
            dr(col) = If(col.DefaultValue, DBNull.Value)
         Next
         dr!pn_riga = nRiga
         CompilaRigaDaCaucset(False, dr)
      End If
      PrinIsChanged = True
   End Sub
#End Region

#Region "Righe IVA (MOVIVA)"
   Private Sub Moviva_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
      Dim n As Integer = 0
      For Each dr As DataRow In dsPrin.Tables("MOVIVA").Rows
         ' Deleted rows are skipped, so the new number is the highest existing one plus 1. Gaps
         ' are closed by the renumbering in TestPresalvaCespiti.
         If dr.RowState <> DataRowState.Deleted Then n = Math.Max(n, NTSCInt(dr!mi_riga))
      Next
      e.Row!mi_riga = n + 1
      ' A new row starts on the header's first VAT account and its side.
      e.Row!mi_conto = lContoIva1 : e.Row!xx_descr1 = DescrConto(lContoIva1) : e.Row!mi_darave = strSegnoContiva1
      ' Competence dates fall back to the registration date when the header leaves them blank.
      e.Row!mi_dtcomiva = DataONull(If(strDtcomiva = "", strDatreg, strDtcomiva))
      e.Row!mi_dtcomplaf = DataONull(If(strDtcomplaf = "", strDatreg, strDtcomplaf))
      e.Row!mi_flrsm1 = "O" : e.Row!mi_flrsm2 = "A"
   End Sub

   Private Sub Moviva_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If NonValidare Then Return
      Dim n As Integer = NTSCInt(e.ProposedValue)
      Select Case e.Column.ColumnName.ToLower
         Case "mi_codiva"
            If n <> 0 AndAlso oApp.DbScalar("SELECT tb_codciva FROM TABCIVA WHERE codditt = @p0 AND tb_codciva = @p1", strDitta, n) Is Nothing Then Rifiuta(e, "Codice IVA " & n & " inesistente")
         Case "mi_conto"
            If n <> 0 AndAlso LeggiConto(n) Is Nothing Then Rifiuta(e, "Conto " & n & " inesistente")
         Case "mi_indetr"
            ' Both 0 and 100 are allowed.
            If NTSCDec(e.ProposedValue) < 0 Or NTSCDec(e.ProposedValue) > 100 Then Rifiuta(e, "La percentuale di indetraibilità deve essere fra 0 e 100")
         Case "mi_darave"
            If NTSCStr(e.ProposedValue) <> "D" And NTSCStr(e.ProposedValue) <> "A" Then Rifiuta(e, "Indicare D (dare) o A (avere)")
      End Select
   End Sub

   ''' <summary>Completes a VAT row: rate, non-deductible share and description from the VAT code, tax from the taxable amount, currency.</summary>
   Private Sub Moviva_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If NonValidare Then Return
      Dim dr As DataRow = e.Row
      bInCalcolo = True
      Try
         Select Case e.Column.ColumnName.ToLower
            Case "mi_codiva"
               ' Changes to the code, the taxable amounts or the tax make the row the one checked
               ' before commit.
               drIvaCorrente = dr
               Dim dt As DataTable = oApp.DbQuery("SELECT * FROM TABCIVA WHERE codditt = @p0 AND tb_codciva = @p1", strDitta, NTSCInt(dr!mi_codiva))
               If dt.Rows.Count > 0 Then
                  dr!xx_desciva = NTSCStr(dt.Rows(0)!tb_desciva) : dr!mi_aliqiva = NTSCDec(dt.Rows(0)!tb_aliq) : dr!mi_indetr = NTSCDec(dt.Rows(0)!tb_indetr)
               Else
                  ' An unknown code clears the rate and the share, so the tax computes to 0.
                  dr!xx_desciva = "" : dr!mi_aliqiva = 0 : dr!mi_indetr = 0
               End If
               CalcolaImposta(dr)
            Case "mi_imponib" : drIvaCorrente = dr : CalcolaImposta(dr)
            Case "mi_imponibval"
               drIvaCorrente = dr
               ' For example, a currency taxable amount of 1,100 at rate 1.1 and 22% gives a
               ' currency tax of 242, a taxable amount of 1,000 and a tax of 220. The header rate
               ' dCambio is used, not the row's.
               dr!mi_impval = ArrDblEcc(NTSCDec(dr!mi_imponibval) * NTSCDec(dr!mi_aliqiva) / 100, TrovaNdec(nValuta))
               If dCambio <> 0 Then dr!mi_imponib = ArrDblEcc(NTSCDec(dr!mi_imponibval) / dCambio, oApp.NDecImporti) : CalcolaImposta(dr)
            ' A currency tax typed by hand is converted to the local tax.
            Case "mi_impval" : If dCambio <> 0 Then dr!mi_importo = ArrDblEcc(NTSCDec(dr!mi_impval) / dCambio, oApp.NDecImporti)
            Case "mi_conto" : dr!xx_descr1 = DescrConto(NTSCInt(dr!mi_conto))
            ' Manual edits of the tax, the share or the side only make the row current; the totals
            ' follow below.
            Case "mi_importo", "mi_indetr", "mi_darave" : drIvaCorrente = dr
            Case Else : Return
         End Select
      Finally
         bInCalcolo = False
      End Try
      ' Runs for every handled column after Finally; Case Else has already returned.
      CalcolaTotGriIVA(dsPrin)
      PrinIsChanged = True
   End Sub

   Protected Sub CalcolaImposta(ByVal dr As DataRow)
      ' For example, 1,000 at 22 gives 220.
      dr!mi_importo = ArrDblEcc(NTSCDec(dr!mi_imponib) * NTSCDec(dr!mi_aliqiva) / 100, oApp.NDecImporti)
      ' The currency tax is recomputed only on a currency registration that has a currency taxable
      ' amount.
      If nValuta <> 0 And NTSCDec(dr!mi_imponibval) <> 0 Then dr!mi_impval = ArrDblEcc(NTSCDec(dr!mi_imponibval) * NTSCDec(dr!mi_aliqiva) / 100, TrovaNdec(nValuta))
   End Sub

   ''' <summary>VAT totals of the grid: total tax and the non-deductible VAT, signed + debit / - credit.</summary>
   Public Sub CalcolaTotGriIVA(ByVal ds As DataSet)
      ' The field totals are reset. dTotIva is an unsigned sum, while the non-deductible totals
      ' are signed.
      dTotIva = 0 : dIvaNoDetr = 0 : dIvaNoDetrVal = 0
      For Each dr As DataRow In ds.Tables("MOVIVA").Rows
         If dr.RowState = DataRowState.Deleted Then Continue For
         Dim nSegno As Integer = If(NTSCStr(dr!mi_darave) = "A", -1, 1)
         dTotIva += NTSCDec(dr!mi_importo)
         ' For example, a debit row with tax 220 at 50% adds 110, and the same row as a credit
         ' subtracts 110.
         dIvaNoDetr += nSegno * QuotaIndetr(NTSCDec(dr!mi_importo), NTSCDec(dr!mi_indetr), 0)
         dIvaNoDetrVal += nSegno * QuotaIndetr(NTSCDec(dr!mi_impval), NTSCDec(dr!mi_indetr), nValuta)
      Next
   End Sub

   ''' <summary>Checks the VAT row being edited: code, account, amounts and the tax against the rate.</summary>
   Public Function TestPreSalvaRigaIva() As Boolean
      Dim dr As DataRow = drIvaCorrente
      If dr Is Nothing OrElse dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then Return True
      ' A completely empty row passes, since it is left blank.
      If NTSCInt(dr!mi_codiva) = 0 And NTSCDec(dr!mi_imponib) = 0 And NTSCDec(dr!mi_importo) = 0 Then Return True
      If NTSCInt(dr!mi_codiva) = 0 Then Return Errore("Indicare il codice IVA")
      If NTSCInt(dr!mi_conto) = 0 Then Return Errore("Indicare il conto IVA")
      If NTSCDec(dr!mi_imponib) = 0 And NTSCDec(dr!mi_importo) = 0 Then Return Errore("Indicare l'imponibile")
      Dim dAtteso As Decimal = ArrDblEcc(NTSCDec(dr!mi_imponib) * NTSCDec(dr!mi_aliqiva) / 100, oApp.NDecImporti)
      ' A difference of up to 1 passes: 221 against 220 is accepted, while 222 asks for
      ' confirmation.
      If Math.Abs(NTSCDec(dr!mi_importo) - dAtteso) > 1 Then
         Return oApp.MsgBoxInfoYesNo_DefNo("L'imposta " & NTSCDec(dr!mi_importo) & " non corrisponde all'aliquota (" & dAtteso & "): confermi?") = DialogResult.Yes
      End If
      Return True
   End Function

   Public Sub grvIvaCancellaRiga(ByVal nRiga As Integer)
      ' A deleted current row is forgotten before its fields could be read.
      If drIvaCorrente IsNot Nothing AndAlso (drIvaCorrente.RowState = DataRowState.Deleted OrElse drIvaCorrente.RowState = DataRowState.Detached) Then drIvaCorrente = Nothing
      CalcolaTotGriIVA(dsPrin)
      PrinIsChanged = True
   End Sub

   ''' <summary>Splits a gross amount into taxable amount and tax at the rate of a VAT code (122 at 22% gives 100 + 22).</summary>
   Public Sub Scorporo(ByVal dLordo As Decimal, ByVal nCodiva As Integer, ByRef dImponibile As Decimal, ByRef dImposta As Decimal, ByVal nDecimali As Integer)
      Dim dAliq As Decimal = NTSCDec(oApp.DbScalar("SELECT tb_aliq FROM TABCIVA WHERE codditt = @p0 AND tb_codciva = @p1", strDitta, nCodiva))
      ' Only the taxable amount is rounded; the tax is the remainder, so the two always add up to
      ' the gross amount. For example, 100.00 at 10% gives 90.91 + 9.09.
      dImponibile = ArrDblEcc(dLordo * 100 / (100 + dAliq), nDecimali)
      dImposta = dLordo - dImponibile
   End Sub

   Public Function GetCodivaCF() As Integer
      Return NTSCInt(oApp.DbScalar("SELECT an_codiva FROM ANAGRA WHERE codditt = @p0 AND an_conto = @p1", strDitta, lContoCF))
   End Function

   Public Sub GetTipacq(ByRef ds As DataSet)
      ds = New DataSet
      ds.Tables.Add(oApp.DbQuery("SELECT tb_codtacq, tb_destacq FROM TABTACQ WHERE codditt = @p0 ORDER BY tb_codtacq", strDitta))
   End Sub

   ''' <summary>Warns once per registration that the company is under cash-accounting VAT.</summary>
   Public Sub CheckIvaDiCassa()
      ' Only VAT registrations are warned, and nothing happens without a company record.
      If bIvaCassaAvvisata Or Not bRegistrazIva Or dttDitta.Rows.Count = 0 Then Return
      If NTSCStr(dttDitta.Rows(0)!tb_ivacassa) <> "S" Then Return
      ' The flag is set before the message, so the warning is shown only once.
      bIvaCassaAvvisata = True
      oApp.MsgBoxInfo("Ditta in regime di IVA per cassa: l'imposta diventa esigibile all'incasso o al pagamento del documento")
   End Sub
#End Region

End Class
