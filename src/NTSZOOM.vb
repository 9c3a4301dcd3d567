''' <summary>
''' Lookups (zooms): a modal window of this program listing the rows of a table, filtered by what the caller sets
''' in CLE__PATB; the code picked comes back in strIn (unchanged when the user cancels).
''' </summary>
Public Module NTSZOOM
   ''' <summary>Code the lookup starts from, and the code picked.</summary>
   Public strIn As String = ""
   ''' <summary>The menu whose database the lookups read (the last one created).</summary>
   Friend oMenuZoom As CLE__MENU

   Private Const SQL_CONTI As String = "SELECT an_conto AS Conto, an_descr1 AS Descrizione, an_tipo AS Tipo, an_codmast AS Mastro, " &
      "an_citta AS [Città], an_pariva AS [Partita IVA] FROM ANAGRA WHERE codditt = @p0 AND (@p1 = '' OR an_tipo = @p1) ORDER BY an_conto"

   ''' <summary>Lookup of a table by its number (the number a field got from NTSSetParamTabe / NTSSetParamNUMTabe).</summary>
   Public Sub ZoomTabe(ByVal nTable As Integer, ByVal strDitta As String, ByRef oParam As CLE__PATB)
      ' oParam is ByRef, so a caller that passes Nothing gets the new CLE__PATB back. The branches
      ' below can then read its fields, such as nAnno in case 88, without a null check.
      If oParam Is Nothing Then oParam = New CLE__PATB
      ' Each query binds the company to @p0 through the trailing ParamArray of Zoom. A table
      ' number not listed here raises ArgumentException rather than opening an empty window.
      Select Case nTable
         Case 3
            ZoomConti(strDitta, oParam)
         Case 6
            ' This is the accounts query with the type fixed to "S" in SQL, so it offers no filter
            ' the user can drop.
            Zoom("Sottoconti", SQL_CONTI, oParam, "", "", strDitta, "S")
         Case 62
            Zoom("Banche", "SELECT tb_codbanc AS Codice, tb_desbanc AS Descrizione, tb_abi AS ABI, tb_cab AS CAB, tb_iban AS IBAN " &
                 "FROM TABBANC WHERE codditt = @p0 ORDER BY tb_codbanc", oParam, "", "", strDitta)
         Case 86
            Zoom("Causali contabili", "SELECT tb_codcauc AS Causale, tb_descauc AS Descrizione, tb_tipreg AS Registro, tb_tipmov AS [Tipo mov.] " &
                 "FROM TABCAUC WHERE codditt = @p0 ORDER BY tb_codcauc", oParam, "", "", strDitta)
         Case 110
            Zoom("Codici IVA", "SELECT tb_codciva AS Codice, tb_desciva AS Descrizione, tb_aliq AS Aliquota, tb_indetr AS [% indetraibile] " &
                 "FROM TABCIVA WHERE codditt = @p0 ORDER BY tb_codciva", oParam, "", "", strDitta)
         Case 170
            Zoom("Esercizi", "SELECT tb_codesco AS Esercizio, tb_desesco AS Descrizione, date(tb_dtinies) AS Inizio, date(tb_dtfines) AS Fine " &
                 "FROM TABESCO WHERE codditt = @p0 ORDER BY tb_codesco", oParam, "", "", strDitta)
         Case 215
            Zoom("Codici pagamento", "SELECT tb_codpaga AS Codice, tb_despaga AS Descrizione, tb_numrate AS Rate FROM TABPAGA " &
                 "WHERE codditt = @p0 ORDER BY tb_codpaga", oParam, "", "", strDitta)
         Case 301
            Zoom("Valute", "SELECT tb_codvalu AS Codice, tb_desvalu AS Descrizione, tb_sigla AS Sigla, tb_ndec AS Decimali FROM TABVALU " &
                 "WHERE codditt = @p0 ORDER BY tb_codvalu", oParam, "", "", strDitta)
         Case 88
            ' The proposed filter names the column alias "[Dal anno]" of the result, so the
            ' DataView in FRMZOOM applies it, not SQL. With nAnno = 0 the filter is empty and the
            ' checkbox stays hidden. With nAnno = N it reads "[Dal anno] <= N" with the caption
            ' "Valide nel N".
            Zoom("Causali ritenute", "SELECT tb_codtpco AS Codice, tb_destpco AS Descrizione, tb_anno AS [Dal anno], tb_7cdtri AS Tributo, " &
                 "tb_perrite AS [% ritenuta], tb_percomp AS [% imponibile] FROM TABCAUS WHERE codditt = @p0 ORDER BY tb_codtpco", oParam,
                 If(oParam.nAnno <> 0, "[Dal anno] <= " & oParam.nAnno, ""), "Valide nel " & oParam.nAnno, strDitta)
         Case 248
            Zoom("Tipi assoggettamento", "SELECT tb_codrtac AS Codice, tb_desrtac AS Descrizione, tb_perrite AS [% ritenuta], tb_percomp AS [% imponibile] " &
                 "FROM TABRTAC WHERE codditt = @p0 ORDER BY tb_codrtac", oParam, "", "", strDitta)
         Case 292
            Zoom("Codici tributo", "SELECT tb_codctri AS Codice, tb_desctri AS Descrizione FROM TABCTRI WHERE codditt = @p0 ORDER BY tb_codctri", oParam, "", "", strDitta)
         Case 72
            Zoom("Causali movimenti cespiti", "SELECT tb_codcamc AS Causale, tb_descamc AS Descrizione, tb_tipmov AS [Tipo mov.] FROM TABCAMC " &
                 "WHERE codditt = @p0 ORDER BY tb_codcamc", oParam, "", "", strDitta)
         Case 299
            Zoom("Beni usati", "SELECT tb_codusat AS Codice, tb_desusat AS Descrizione FROM TABUSAT WHERE codditt = @p0 ORDER BY tb_codusat", oParam, "", "", strDitta)
         Case 309
            Zoom("Cespiti", "SELECT ac_codcesp AS Cespite, ac_descr AS Descrizione FROM ANACESP WHERE codditt = @p0 ORDER BY ac_codcesp", oParam, "", "", strDitta)
         Case Else
            Throw New ArgumentException("Zoom: tabella " & nTable & " non gestita")
      End Select
   End Sub

   ''' <summary>Lookup by zoom name.</summary>
   Public Sub ZoomStrIn(ByVal strZoomName As String, ByVal strDitta As String, ByRef oParam As CLE__PATB)
      If oParam Is Nothing Then oParam = New CLE__PATB
      ' Names are compared upper-cased, so case does not matter. ZOOMTABCAUC and ZOOMTABCAUS reuse
      ' tables 86 and 88 of ZoomTabe.
      Select Case strZoomName.ToUpper
         Case "ZOOMANAGRA"
            ZoomConti(strDitta, oParam)
         Case "ZOOMTABCAUC"
            ZoomTabe(86, strDitta, oParam)
         Case "ZOOMCONTIRECENTI"
            ' strTipo "I": the VAT codes of the registrations of customer/supplier lContoCF; "A": the other accounts of them
            If NTSCStr(oParam.strTipo) = "I" Then
               ' A VAT code is listed when a MOVIVA row carries it and a PRINOT line on lContoCF
               ' has the same registration number and date, newest use first. Both dates go
               ' through date(), so a time part on either side does not keep them apart.
               Zoom("Codici IVA usati dal cliente/fornitore", "SELECT t.tb_codciva AS Codice, t.tb_desciva AS Descrizione, t.tb_aliq AS Aliquota, date(MAX(m.mi_datreg)) AS [Ultima reg.] " &
                    "FROM MOVIVA m INNER JOIN TABCIVA t ON t.codditt = m.codditt AND t.tb_codciva = m.mi_codiva WHERE m.codditt = @p0 AND EXISTS (SELECT 1 FROM PRINOT c " &
                    "WHERE c.codditt = @p0 AND c.pn_conto = @p1 AND date(c.pn_datreg) = date(m.mi_datreg) AND c.pn_numreg = m.mi_numreg) GROUP BY t.tb_codciva, t.tb_desciva, t.tb_aliq " &
                    "ORDER BY MAX(m.mi_datreg) DESC, MAX(m.mi_numreg) DESC", oParam, "", "", strDitta, oParam.lContoCF)
               Return
            End If
            ' Any strTipo other than "A" sends 0, which makes @p1 = 0 true: the query then lists
            ' the 30 accounts most recently posted in the whole company. With "A" it keeps only
            ' accounts sharing a registration with lContoCF, leaving lContoCF itself out.
            Dim lContoCF As Integer = If(NTSCStr(oParam.strTipo) = "A", oParam.lContoCF, 0)
            Zoom("Conti usati di recente", "SELECT a.an_conto AS Conto, a.an_descr1 AS Descrizione, a.an_tipo AS Tipo, date(MAX(p.pn_datreg)) AS [Ultima reg.] " &
                 "FROM PRINOT p INNER JOIN ANAGRA a ON a.codditt = p.codditt AND a.an_conto = p.pn_conto WHERE p.codditt = @p0 AND (@p1 = 0 OR (p.pn_conto <> @p1 AND " &
                 "EXISTS (SELECT 1 FROM PRINOT c WHERE c.codditt = @p0 AND c.pn_conto = @p1 AND c.pn_datreg = p.pn_datreg AND c.pn_numreg = p.pn_numreg))) " &
                 "GROUP BY a.an_conto, a.an_descr1, a.an_tipo ORDER BY MAX(p.pn_datreg) DESC, MAX(p.pn_numreg) DESC LIMIT 30", oParam, "", "", strDitta, lContoCF)
         Case "ZOOMANADITASD"
            Zoom("Sedi/attività della ditta", "SELECT sd_codstsa AS Codice, sd_descr AS Descrizione FROM ANADITASD WHERE codditt = @p0 ORDER BY sd_codstsa",
                 oParam, "", "", strDitta)
         Case "ZOOMDICHINT"
            ZoomDichint(strDitta, oParam)
         Case "ZOOMPARTITARI"
            ZoomPartitari(strDitta, oParam)
         Case "ZOOMDISTINTE"
            ' @p1 is strTipo converted to a number and @p2 is nEscomp; either one at 0 drops its
            ' filter. Rows with sc_numdist = 0 are left out. The rest are grouped per year,
            ' number, payment type and bank, each with its count, rounded total and first and last
            ' due date.
            Zoom("Distinte", "SELECT sc_numdist AS Numero, sc_anndist AS Anno, sc_tippaga AS [Tipo pag.], sc_codbanc AS Banca, COUNT(*) AS Scadenze, ROUND(SUM(sc_importo), 2) AS Importo, " &
                 "date(MIN(sc_datsca)) AS [Prima scad.], date(MAX(sc_datsca)) AS [Ultima scad.] FROM SCADEN WHERE codditt = @p0 AND sc_numdist <> 0 AND (@p1 = 0 OR sc_tippaga = @p1) " &
                 "AND (@p2 = 0 OR sc_anndist = @p2) GROUP BY sc_anndist, sc_numdist, sc_tippaga, sc_codbanc ORDER BY sc_anndist DESC, sc_numdist DESC",
                 oParam, "", "", strDitta, NTSCInt(oParam.strTipo), oParam.nEscomp)
         Case "ZOOMTABCAUS"
            ZoomTabe(88, strDitta, oParam)
         Case Else
            Throw New ArgumentException("Zoom " & strZoomName & " non gestito")
      End Select
   End Sub

   ''' <summary>Opens the maintenance program behind a zoom (ZOOMANAGRAC/F/S: customers, suppliers, accounts) on the field's code.</summary>
   Public Sub OpenChildGest(ByVal ctrl As Control, ByVal strZoomName As String, ByVal strDitta As String, ByVal bModifica As Boolean, ByVal oParam As Object)
      ' A known name gets a fixed caption; any other name is used as the caption as it stands.
      Dim strCaption As String
      Select Case strZoomName.ToUpper
         Case "ZOOMANAGRAC" : strCaption = "Anagrafica clienti"
         Case "ZOOMANAGRAF" : strCaption = "Anagrafica fornitori"
         Case "ZOOMANAGRAS" : strCaption = "Piano dei conti"
         Case Else : strCaption = strZoomName
      End Select
      ' A CLE__CLDP handed in is reused with its other fields kept; any other object, or Nothing,
      ' is replaced by a new one. strPar1 carries the field's text, or "" without a control, and
      ' strPar2 carries the mode word chosen by bModifica.
      Dim oCldp As CLE__CLDP = If(TryCast(oParam, CLE__CLDP), New CLE__CLDP)
      oCldp.strPar1 = If(ctrl Is Nothing, "", ctrl.Text)
      oCldp.strPar2 = If(bModifica, "MODIFICA", "VISUALIZZA")
      ' oMenuZoom must be set before any lookup or child program runs, or this line throws
      ' NullReferenceException. The upper-cased zoom name is passed as the program to open.
      oMenuZoom.RunChild("SytaVan", strZoomName.ToUpper, strCaption, strDitta, "", "", oCldp, "", True, True)
   End Sub

   ''' <summary>Accounts: a type the caller fixes filters the list; a proposed type (and ledger group) is a filter the user can drop.</summary>
   Private Sub ZoomConti(ByVal strDitta As String, ByVal oParam As CLE__PATB)
      Dim strTipo As String = NTSCStr(oParam.strTipo).Trim
      ' A type fixed by the caller goes into the SQL, so the user cannot widen the list. For
      ' example, strTipo "X" with bTipoProposto False lists only rows where an_tipo = 'X'.
      If strTipo <> "" AndAlso Not oParam.bTipoProposto Then
         Zoom("Conti", SQL_CONTI, oParam, "", "", strDitta, strTipo)
         Return
      End If
      Dim strFiltro As String = "", strDescr As String = ""
      ' In every other case the type and the mastro become a proposed DataView filter on the
      ' aliases Tipo and Mastro, shown ticked and removable. For example, strTipo "X" with nMastro
      ' 12 gives the caption "Solo tipo X, mastro 12"; nMastro 12 alone gives "Solo mastro 12".
      If strTipo <> "" Then
         strFiltro = "Tipo = " & CStrSQL(strTipo)
         strDescr = "Solo tipo " & strTipo
      End If
      If oParam.nMastro <> 0 Then
         strFiltro &= If(strFiltro = "", "", " AND ") & "Mastro = " & oParam.nMastro
         strDescr &= If(strDescr = "", "Solo", ",") & " mastro " & oParam.nMastro
      End If
      ' @p1 is "" here, so SQL returns every type and only the proposed filter narrows the list.
      Zoom("Conti", SQL_CONTI, oParam, strFiltro, strDescr, strDitta, "")
   End Sub

   ''' <summary>
   ''' Open items (balance not zero) of an account up to the exercise (integrative movements only for an integrative entry),
   ''' or its accruals (open items with a competence period); the one picked comes back in oParam: year, series, number,
   ''' residual (+ debit, - credit) in the company's currency and in currency, currency and rate.
   ''' </summary>
   Private Sub ZoomPartitari(ByVal strDitta As String, ByVal oParam As CLE__PATB)
      ' PRINOT lines of account @p1 are grouped per item (year, series, number), keeping items
      ' whose rounded debit minus credit is not zero. @p2 = 0 takes every exercise, otherwise only
      ' those up to nEscomp. @p3 = 'S' admits integrative lines, and any other value leaves them
      ' out. @p4 = 1 keeps only items where some line has pn_datini. The subquery counts the
      ' item's SCADEN rows with sc_flsaldato = 'N'.
      Dim dr As DataRow = Zoom(If(oParam.bStanziamenti, "Stanziamenti", "Partite aperte"),
         "SELECT p.pn_numpar AS Numero, p.pn_annpar AS Anno, p.pn_alfpar AS Serie, ROUND(SUM(p.pn_dare - p.pn_avere), 2) AS Residuo, " &
         "ROUND(SUM(p.pn_dareval - p.pn_avereval), 2) AS [Residuo val.], MAX(p.pn_codvalu) AS Valuta, MAX(p.pn_cambio) AS Cambio, MAX(p.pn_numdoc) AS Documento, " &
         "date(MAX(p.pn_datdoc)) AS [Data doc.], (SELECT COUNT(*) FROM SCADEN s WHERE s.codditt = p.codditt AND s.sc_conto = p.pn_conto AND s.sc_annpar = p.pn_annpar " &
         "AND s.sc_alfpar = p.pn_alfpar AND s.sc_numpar = p.pn_numpar AND s.sc_flsaldato = 'N') AS [Scad. aperte] FROM PRINOT p WHERE p.codditt = @p0 AND p.pn_conto = @p1 " &
         "AND (@p2 = 0 OR p.pn_escomp <= @p2) AND (@p3 = 'S' OR p.pn_integr <> 'S') GROUP BY p.pn_annpar, p.pn_alfpar, p.pn_numpar " &
         "HAVING ROUND(SUM(p.pn_dare - p.pn_avere), 2) <> 0 AND (@p4 = 0 OR MAX(p.pn_datini) IS NOT NULL) ORDER BY p.pn_annpar, p.pn_alfpar, p.pn_numpar",
         oParam, "", "", strDitta, oParam.lContoCF, oParam.nEscomp, NTSCStr(oParam.strIntegr), If(oParam.bStanziamenti, 1, 0))
      ' On cancel, oParam and strIn stay as they were.
      If dr Is Nothing Then Return
      ' Values are read by column alias, so renaming an alias in the SELECT breaks these reads;
      ' "Residuo val." contains a space and needs the string indexer. Residuo is debit minus
      ' credit: debit 100 and credit 30 give +70, and debit 30 with credit 100 gives -70.
      oParam.lNumpar = NTSCInt(dr!Numero) : oParam.nAnnpar = NTSCInt(dr!Anno) : oParam.strAlfpar = NTSCStr(dr!Serie)
      oParam.dImporto = NTSCDec(dr!Residuo) : oParam.dImportoval = NTSCDec(dr("Residuo val.")) : oParam.nValuta = NTSCInt(dr!Valuta) : oParam.dCambio = NTSCDec(dr!Cambio)
      ' Scegli passes strDescr to FRMZOOM as the starting search text, so it is cleared after a
      ' pick.
      oParam.strDescr = ""
   End Sub

   ''' <summary>Declarations of intent of the account valid at the registration date (the caller's list when it hands one).</summary>
   Private Sub ZoomDichint(ByVal strDitta As String, ByVal oParam As CLE__PATB)
      ' oParam.oParam may carry a DataSet. When that DataSet has a DICHINT table, its rows are
      ' offered instead of querying the database.
      Dim ds As DataSet = TryCast(oParam.oParam, DataSet)
      Dim strSql As String = "SELECT di_numero AS Numero, di_anno AS Anno, di_conto AS Conto, date(di_dtinizio) AS Inizio, date(di_dtfine) AS Fine, " &
         "di_descr AS Descrizione FROM DICHINT WHERE codditt = @p0 AND (@p1 = 0 OR di_conto = @p1) AND (@p2 IS NULL OR (date(di_dtinizio) <= date(@p2) AND " &
         "(di_dtfine IS NULL OR date(di_dtfine) >= date(@p2)))) ORDER BY di_anno, di_numero"
      ' When strDatreg is not a date, dtReg stays Nothing for @p2, the case the query's @p2 IS
      ' NULL test takes as no date filter. Otherwise a declaration must start on or before that
      ' date and either end on or after it or have no end.
      Dim dtReg As Object = If(IsDate(oParam.strDatreg), CObj(NTSCDate(oParam.strDatreg)), Nothing)
      Dim dr As DataRow
      If ds IsNot Nothing AndAlso ds.Tables.Contains("DICHINT") Then
         ' Only di_numero and di_anno are copied, in that order, so column 0 is the number and
         ' dr(1) is the year in both branches. This branch filters on the raw name di_anno, the
         ' other on the alias Anno. With nAnnpar 0 the filter is empty, so the "Solo anno 0"
         ' checkbox stays hidden.
         dr = Scegli("Dichiarazioni d'intento", ds.Tables("DICHINT").DefaultView.ToTable(False, "di_numero", "di_anno"), oParam, If(oParam.nAnnpar <> 0, "di_anno = " & oParam.nAnnpar, ""), "Solo anno " & oParam.nAnnpar)
      Else
         dr = Zoom("Dichiarazioni d'intento", strSql, oParam, If(oParam.nAnnpar <> 0, "Anno = " & oParam.nAnnpar, ""), "Solo anno " & oParam.nAnnpar,
                   strDitta, oParam.lContoCF, dtReg)
      End If
      ' The picked year overwrites nAnnpar, the same field used as the filter on entry; the number
      ' comes back in strIn.
      If dr IsNot Nothing Then oParam.nAnnpar = NTSCInt(dr(1))
   End Sub

   Private Function Zoom(ByVal strTitolo As String, ByVal strSql As String, ByVal oParam As CLE__PATB, ByVal strFiltro As String,
                         ByVal strDescrFiltro As String, ByVal ParamArray oSqlParams() As Object) As DataRow
      Return Scegli(strTitolo, oMenuZoom.App.DbQuery(strSql, oSqlParams), oParam, strFiltro, strDescrFiltro)
   End Function

   ''' <summary>Shows the lookup window on dt (first column = code); the code picked goes into strIn.</summary>
   Private Function Scegli(ByVal strTitolo As String, ByVal dt As DataTable, ByVal oParam As CLE__PATB, ByVal strFiltro As String,
                           ByVal strDescrFiltro As String) As DataRow
      ' strIn is both the code to preselect and the result. The returned row belongs to dt, not to
      ' the form disposed here.
      Using frm As New FRMZOOM(strTitolo, dt, strIn, oParam.strDescr, strFiltro, strDescrFiltro)
         ' Any close other than OK returns Nothing and leaves strIn unchanged.
         If frm.ShowDialog() <> DialogResult.OK OrElse frm.RigaScelta Is Nothing Then Return Nothing
         ' Column 0 is taken as the code, so every query must put its code column first.
         strIn = NTSCStr(frm.RigaScelta(0))
         Return frm.RigaScelta
      End Using
   End Function
End Module

''' <summary>The lookup window: a filter text, an optional proposed filter the user can drop, the list, OK/Annulla.</summary>
Public Class FRMZOOM
   Inherits Form

   Public ReadOnly edFiltro As New TextBox
   Public ReadOnly ckFiltro As New CheckBox
   Public ReadOnly grZoom As New DataGridView
   Public ReadOnly cmdOk As New Button
   Public ReadOnly cmdAnnulla As New Button
   ''' <summary>
   ''' The grid is bound to this view and Filtra rebuilds its RowFilter, so filtering hides rows
   ''' without changing the caller's table.
   ''' </summary>
   Private ReadOnly dv As DataView
   ''' <summary>
   ''' The proposed filter is in DataView expression syntax on dt's column names. An empty string
   ''' means no proposed filter and also hides ckFiltro.
   ''' </summary>
   Private ReadOnly strFiltro As String
   Private ReadOnly strCodice As String

   ''' <summary>The row picked (Nothing until OK).</summary>
   Public Property RigaScelta As DataRow

   Public Sub New(ByVal strTitolo As String, ByVal dt As DataTable, ByVal strCodiceIniziale As String, ByVal strTesto As String,
                  ByVal strFiltroProposto As String, ByVal strDescrFiltro As String)
      Text = "Zoom - " & strTitolo
      ClientSize = New Size(640, 400)
      StartPosition = FormStartPosition.CenterParent
      MinimizeBox = False
      ShowInTaskbar = False
      dv = New DataView(dt)
      strFiltro = strFiltroProposto
      strCodice = NTSCStr(strCodiceIniziale).Trim
      Dim pnTop As New Panel With {.Dock = DockStyle.Top, .Height = 30}
      pnTop.Controls.Add(New Label With {.Text = "Cerca:", .AutoSize = True, .Location = New Point(6, 8)})
      edFiltro.SetBounds(60, 5, 300, 20)
      edFiltro.Text = NTSCStr(strTesto)
      ckFiltro.SetBounds(375, 5, 260, 20)
      ckFiltro.Text = strDescrFiltro
      ' The checkbox is shown only for a proposed filter and starts ticked, so the list first
      ' opens filtered.
      ckFiltro.Visible = strFiltro <> ""
      ckFiltro.Checked = strFiltro <> ""
      pnTop.Controls.AddRange(New Control() {edFiltro, ckFiltro})
      Dim pnBottom As New Panel With {.Dock = DockStyle.Bottom, .Height = 36}
      cmdOk.Text = "OK"
      cmdAnnulla.Text = "Annulla"
      ' Annulla closes by itself with Cancel. OK has no DialogResult, so it closes the window only
      ' through Conferma, once a row is current.
      cmdAnnulla.DialogResult = DialogResult.Cancel
      cmdOk.SetBounds(470, 6, 75, 25)
      cmdAnnulla.SetBounds(555, 6, 75, 25)
      pnBottom.Controls.AddRange(New Control() {cmdOk, cmdAnnulla})
      grZoom.Dock = DockStyle.Fill
      grZoom.ReadOnly = True
      grZoom.AllowUserToAddRows = False
      grZoom.AllowUserToDeleteRows = False
      grZoom.MultiSelect = False
      grZoom.SelectionMode = DataGridViewSelectionMode.FullRowSelect
      grZoom.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
      grZoom.DataSource = dv
      ' The fill-docked grid is added first, so the panels added after it take the top and bottom
      ' and the grid gets the space left.
      Controls.Add(grZoom)
      Controls.Add(pnTop)
      Controls.Add(pnBottom)
      AcceptButton = cmdOk
      CancelButton = cmdAnnulla
      ' Filtra runs once before the handlers are attached, so the proposed filter is in force when
      ' the window opens.
      Filtra()
      AddHandler edFiltro.TextChanged, Sub() Filtra()
      AddHandler ckFiltro.CheckedChanged, Sub() Filtra()
      AddHandler cmdOk.Click, Sub() Conferma()
      ' Mono sizes AllCells columns on their headers alone: the columns are fitted to the rows when shown and filtered
      AddHandler grZoom.DataBindingComplete, Sub() grZoom.AutoResizeColumns()
      ' RowIndex -1 is the header row, and double-clicking it does not confirm.
      AddHandler grZoom.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then Conferma()
      AddHandler Shown, Sub()
                           ' After showing, the row whose code equals the starting code becomes
                           ' current. If none matches or the code is blank, the first row does,
                           ' when there is one.
                           If Not Seleziona(strCodice) AndAlso grZoom.Rows.Count > 0 Then grZoom.CurrentCell = grZoom.Rows(0).Cells(0)
                           grZoom.Focus()
                        End Sub
   End Sub

   ''' <summary>Rows shown: the proposed filter (when ticked) and the search text in any column.</summary>
   Private Sub Filtra()
      Dim strTesto As String = edFiltro.Text.Trim
      Dim strExpr As String = If(ckFiltro.Checked, strFiltro, "")
      If strTesto <> "" Then
         Dim strLike As String = ""
         For Each c As Char In strTesto
            ' Characters that are wildcards or brackets in a LIKE pattern are wrapped in brackets
            ' so they match literally, and a quote is doubled so it cannot end the string. For
            ' example, 50% becomes 50[%] and l'a becomes l''a.
            strLike &= If("[]*%".IndexOf(c) >= 0, "[" & c & "]", If(c = "'"c, "''", c.ToString))
         Next
         Dim strCols As New List(Of String)
         For Each col As DataColumn In dv.Table.Columns
            ' Each column is converted to text, so numbers and dates match too, and any column may
            ' contain the text. For example, typing 12 over Codice and Descrizione gives
            ' (CONVERT([Codice], 'System.String') LIKE '%12%' OR CONVERT([Descrizione],
            ' 'System.String') LIKE '%12%').
            strCols.Add("CONVERT([" & col.ColumnName & "], 'System.String') LIKE '%" & strLike & "%'")
         Next
         ' When the proposed filter is ticked, the search is ANDed with it.
         strExpr &= If(strExpr = "", "", " AND ") & "(" & String.Join(" OR ", strCols) & ")"
      End If
      dv.RowFilter = strExpr
      grZoom.AutoResizeColumns()
   End Sub

   ''' <summary>Moves to the row whose code is strValore; False when it is not listed.</summary>
   Public Function Seleziona(ByVal strValore As String) As Boolean
      For Each r As DataGridViewRow In grZoom.Rows
         ' The comparison is on trimmed, case-sensitive text. A blank value never matches, not
         ' even a row whose code is blank.
         If NTSCStr(r.Cells(0).Value).Trim = strValore.Trim AndAlso strValore.Trim <> "" Then
            grZoom.CurrentCell = r.Cells(0)
            Return True
         End If
      Next
      Return False
   End Function

   Private Sub Conferma()
      ' With no current row, as in an empty list, OK does nothing and the window stays open.
      If grZoom.CurrentRow Is Nothing Then Return
      ' The grid is bound to dv, so DataBoundItem is a DataRowView and its Row is the caller's
      ' DataRow.
      RigaScelta = CType(grZoom.CurrentRow.DataBoundItem, DataRowView).Row
      DialogResult = DialogResult.OK
   End Sub
End Class
