''' <summary>
''' Fixed-asset movements of the journal rows (MOVCESP, dialog FRMCGCEMO) and second-hand goods of the VAT rows under
''' the margin scheme (MOVUSAT, dialog FRMCGUSAT): loaded in Apri, checked in TestPresalva, written in Salva.
''' </summary>
Partial Public Class CLECGPRIN

#Region "Cespiti (FRMCGCEMO)"
   ''' <summary>
   ''' Asset movements exist only in a mixed set; their fields are shared by the dialog calls below.
   ''' </summary>
   Public bCespiti As Boolean
   ''' <summary>
   ''' dCemoImportocg, lCemoControp and nCemoRiga are set by MovimentaCespiti for the row whose
   ''' dialog is open. ControllaRigheCemo and DatiDocumento read nCemoRiga while that dialog is
   ''' open.
   ''' </summary>
   Public dCemoImportocg As Decimal
   Public dsCemo As DataSet
   Public lCemoControp As Integer
   ''' <summary>
   ''' strCemoTipmov and strRilevplus come from the causale read last. They stay blank while no
   ''' causale is found.
   ''' </summary>
   Public strCemoTipmov As String = "", strRilevplus As String = ""
   Private nCemoCausale, nCemoRiga As Integer

   ''' <summary>
   ''' Each name here becomes a Decimal column defaulting to 0 in DEF_MOVCESP. A me_civ column and
   ''' its me_ counterpart form the pair that the fiscal fill of ControllaRigheCemo copies between.
   ''' </summary>
   Private Const IMPORTI_CEMO As String = "me_aliq me_aliqant me_civaliq me_civaliqant me_aliqnorm me_valore me_civvalore me_iva me_valvend " &
      "me_civvalvend me_valcesced me_civvalcesced me_plusval me_minusval me_plusvaltas me_minusnoded me_civplusval me_civminusval me_foamm " &
      "me_foamant me_foamac me_amnoded me_amannoded me_amacnoded me_foamim me_foamma me_foamspe me_ammded me_amnodedf me_civfoamm " &
      "me_civfoamant me_civfoamac me_civfoamim me_civfoamma me_civfoamspe"
   ''' <summary>
   ''' Uses the NuovaTabella format: the table name before "|", then name:type=default items. "_"
   ''' stands for a blank, so me_alfprot defaults to a single space.
   ''' </summary>
   Private Shared ReadOnly DEF_MOVCESP As String = "MOVCESP|me_codcesp:I xx_codcesp:S me_riga:I me_datreg:T me_codcamc:I me_quant:I " &
      "me_tipoamm:S=0 me_civtipoamm:S=0 me_ridinfmin:S=N me_conto:I xx_conto:S me_anndoc:I me_datdoc:T me_alfprot:S=_ me_alfdoc:S=_ " &
      "me_numpro:I me_numdoc:I me_rigaregpn:I me_numregpn:I me_datregpn:T me_descr:S " & String.Join(" ", IMPORTI_CEMO.Split(" "c).Select(Function(s) s & ":D"))

   ''' <summary>The asset movements of every journal row of the registration (a table of dsPrin, emptied with it).</summary>
   Private Function MovcespReg() As DataTable
      ' The table is created once on first use and then stays in dsPrin, where CreaTabelle empties
      ' it with the other tables.
      If Not dsPrin.Tables.Contains("MOVCESP") Then dsPrin.Tables.Add(NuovaTabella(DEF_MOVCESP))
      Return dsPrin.Tables("MOVCESP")
   End Function

   ''' <summary>
   ''' Hands the movements of journal row nRiga to FRMCGCEMO in dsCemo (VISCESPIN) with the amount and the account of
   ''' the row; when the dialog closes its rows become the movements of the row.
   ''' </summary>
   Public Sub MovimentaCespiti(ByVal nRiga As Integer, ByVal dImporto As Decimal, ByVal strDescConto As String, ByVal nConto As Integer, ByVal dr As DataRow)
      ' dsCemo gets a private copy, so the dialog can be abandoned without touching the
      ' registration's rows.
      If Not dsCemo.Tables.Contains("MOVCESP") Then dsCemo.Tables.Add(NuovaTabella(DEF_MOVCESP))
      Dim dt As DataTable = dsCemo.Tables("MOVCESP")
      dt.Clear()
      ' Only the movements of this journal row are copied, in me_riga order.
      For Each drReg As DataRow In MovcespReg().Select("me_rigaregpn = " & nRiga, "me_riga")
         dt.ImportRow(drReg)
      Next
      ' Accepting the copied rows makes them Unchanged. RipristinaRiga can then restore the values
      ' they had when the dialog opened, and rows added in the dialog remain Added, so
      ' RejectChanges removes them.
      dt.AcceptChanges()
      nCemoRiga = nRiga : dCemoImportocg = dImporto : lCemoControp = nConto
      ' The causale is taken from the first existing movement. With no movements, causale 0 is
      ' looked up, which clears the causale state unless such a causale exists.
      LeggiCausaleCespiti(If(dt.Rows.Count > 0, NTSCInt(dt.Rows(0)!me_codcamc), 0), "")
      ' The lines after this call read dsCemo as the dialog left it.
      ThrowRemoteEvent("VISCESPIN:" & nRiga, strDescConto)
      ' The row's old movements are replaced as a whole: all are deleted, then only dialog rows
      ' with an asset code are copied back, so empty rows are dropped.
      For Each drReg As DataRow In MovcespReg().Select("me_rigaregpn = " & nRiga)
         drReg.Delete()
      Next
      For Each drCemo As DataRow In dt.Select("me_codcesp <> 0")
         MovcespReg().ImportRow(drCemo)
      Next
      ' AcceptChanges physically removes the deleted rows and makes the copied rows Unchanged.
      MovcespReg().AcceptChanges()
   End Sub

   Public Sub SetDataTableCESPITI(ByVal strDitta As String, ByVal dt As DataTable)
      ' Each handler is removed before it is added, so calling this again on the same table does
      ' not make it fire twice.
      RemoveHandler dt.ColumnChanging, AddressOf Cemo_ColumnChanging
      RemoveHandler dt.ColumnChanged, AddressOf Cemo_ColumnChanged
      AddHandler dt.ColumnChanging, AddressOf Cemo_ColumnChanging
      AddHandler dt.ColumnChanged, AddressOf Cemo_ColumnChanged
   End Sub

   Private Sub Cemo_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      ' Only the asset code is checked, and not while bNonValidare is set.
      If bNonValidare Or e.Column.ColumnName.ToLower <> "me_codcesp" Then Return
      ' A code of 0 is allowed for an empty row. An unknown code is refused through Rifiuta, which
      ' puts the current value back.
      If NTSCInt(e.ProposedValue) <> 0 AndAlso DescrCespite(NTSCInt(e.ProposedValue)) Is Nothing Then Rifiuta(e, "Cespite " & NTSCInt(e.ProposedValue) & " inesistente")
   End Sub

   Private Sub Cemo_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      ' The description is refreshed after every accepted change of the code.
      If Not bNonValidare And e.Column.ColumnName.ToLower = "me_codcesp" Then e.Row!xx_codcesp = NTSCStr(DescrCespite(NTSCInt(e.Row!me_codcesp)))
   End Sub

   Private Function DescrCespite(ByVal nCodcesp As Integer) As Object
      ' Returns Nothing when the company has no such asset; the callers rely on this as the test
      ' of existence.
      Return oApp.DbScalar("SELECT ac_descr FROM ANACESP WHERE codditt = @p0 AND ac_codcesp = @p1", strDitta, nCodcesp)
   End Function

   ''' <summary>Asset causale (table 72) of the movements: its type and gain detection; False when it does not exist.</summary>
   Public Function edCausaleCESPITI_Validated(ByVal nCausale As Integer, ByRef strDescr As String) As Boolean
      If LeggiCausaleCespiti(nCausale, strDescr) Then Return True
      Return Errore("Causale movimento cespite " & nCausale & " inesistente")
   End Function

   ''' <summary>
   ''' Reads the causale and, as a side effect, updates the shared causale state.
   ''' </summary>
   Private Function LeggiCausaleCespiti(ByVal nCausale As Integer, ByRef strDescr As String) As Boolean
      Dim dt As DataTable = oApp.DbQuery("SELECT * FROM TABCAMC WHERE codditt = @p0 AND tb_codcamc = @p1", strDitta, nCausale)
      Dim bOk As Boolean = dt.Rows.Count > 0
      ' On a miss, the code becomes 0 and the types become blank while strDescr is left as it was.
      ' ControllaRigheCemo then refuses any non-empty dialog.
      nCemoCausale = If(bOk, nCausale, 0)
      strCemoTipmov = If(bOk, NTSCStr(dt.Rows(0)!tb_tipmov), "")
      strRilevplus = If(bOk, NTSCStr(dt.Rows(0)!tb_rilevplus), "")
      If bOk Then strDescr = NTSCStr(dt.Rows(0)!tb_descamc)
      Return bOk
   End Function

   ''' <summary>Saves the dialog's rows (on row commit, delete, exit); in the fiscal view blank statutory values take the fiscal ones.</summary>
   Public Function frmCemoSalva(ByVal bDelete As Boolean, ByVal bFiscale As Boolean) As Boolean
      ' Saving is refused while any dialog row fails the check.
      If Not ControllaRigheCemo(bFiscale) Then Return False
      ' On a delete, the changes are accepted, so the deleted row is gone for good and
      ' RecordRipristinaCESPITI cannot bring it back.
      If bDelete Then dsCemo.Tables("MOVCESP").AcceptChanges()
      PrinIsChanged = True
      Return True
   End Function

   Public Function frmCemoTestPreUnload() As Boolean
      ' Leaving the dialog checks the rows without the fiscal fill.
      Return ControllaRigheCemo(False)
   End Function

   ''' <summary>Checks the dialog's rows (causale, asset, value of a purchase) and completes them with the data of the registration.</summary>
   Private Function ControllaRigheCemo(ByVal bFiscale As Boolean) As Boolean
      ' Select skips deleted rows, so only the current rows are checked and numbered.
      Dim drCemo() As DataRow = dsCemo.Tables("MOVCESP").Select("", "me_riga")
      ' An empty dialog always passes, even without a causale.
      If drCemo.Length = 0 Then Return True
      If nCemoCausale = 0 Then Return Errore("Indicare la causale del movimento cespite")
      ' Numbering starts after the highest me_riga among the movements of the registration's other
      ' journal rows, then rises to the dialog's own highest. For example, if other rows use 1 to
      ' 3 and the dialog has 2 and a new row, the new row gets 4.
      Dim nRiga As Integer = NTSCInt(MovcespReg().Compute("MAX(me_riga)", "me_rigaregpn <> " & nCemoRiga))
      For Each dr As DataRow In drCemo
         nRiga = Math.Max(nRiga, NTSCInt(dr!me_riga))
      Next
      For Each dr As DataRow In drCemo
         ' The check stops at the first failing row, and the rows before it have already been
         ' completed.
         If NTSCInt(dr!me_codcesp) = 0 Then Return Errore("Indicare il codice del cespite")
         If bFiscale Then
            For Each col As DataColumn In dr.Table.Columns
               ' Maps a statutory column to its fiscal one, for example me_civvalore to me_valore.
               ' A column without me_civ maps to itself and is skipped.
               Dim strFisc As String = col.ColumnName.Replace("me_civ", "me_")
               ' Only zero statutory values are overwritten; values the user typed are kept.
               If strFisc <> col.ColumnName AndAlso NTSCDec(dr(col)) = 0 Then dr(col) = dr(strFisc)
            Next
         End If
         ' Purchase and increase causali (A, I) need a value in at least one of the two columns.
         If (strCemoTipmov = "A" Or strCemoTipmov = "I") And NTSCDec(dr!me_valore) = 0 And NTSCDec(dr!me_civvalore) = 0 Then
            Return Errore("Indicare il valore del cespite " & NTSCInt(dr!me_codcesp))
         End If
         ' Rows that already have a number keep it; only new rows are numbered.
         If NTSCInt(dr!me_riga) = 0 Then nRiga += 1 : dr!me_riga = nRiga
         dr!me_codcamc = nCemoCausale
         ' Every checked row is stamped with the registration and document data of the dialog's
         ' journal row.
         DatiDocumento(dr, nCemoRiga)
      Next
      Return True
   End Function

   ''' <summary>The registration, journal row and document data of a movement.</summary>
   Private Sub DatiDocumento(ByVal dr As DataRow, ByVal nRigaPn As Integer)
      ' Select skips deleted rows, so a deleted journal row counts as not found.
      Dim drPn() As DataRow = dsPrin.Tables("PRINOT").Select("pn_riga = " & nRigaPn)
      ' On a VAT registration, or when the journal row is not found, the header customer/supplier
      ' account is used; otherwise the row's contra account is used.
      Dim nConto As Integer = If(bRegistrazIva Or drPn.Length = 0, lContoCF, NTSCInt(drPn(0)!pn_controp))
      dr!me_datreg = NTSCDate(strDatreg) : dr!me_datregpn = NTSCDate(strDatreg) : dr!me_numregpn = lNumeroReg : dr!me_rigaregpn = nRigaPn
      dr!me_conto = nConto : dr!xx_conto = DescrConto(nConto)
      ' With no document date, the document year is 0 and the date is left empty.
      dr!me_datdoc = DataONull(strDatdoc) : dr!me_anndoc = If(strDatdoc.Trim = "", 0, NTSCDate(strDatdoc).Year)
      dr!me_alfdoc = strAlfDoc : dr!me_numdoc = lNumdoc : dr!me_alfprot = strAlfpro1 : dr!me_numpro = nNumpro1
      ' A description the user entered is kept. Otherwise the journal row's description is used,
      ' falling back to the header description, cut to 40 characters.
      If NTSCStr(dr!me_descr).Trim = "" Then dr!me_descr = Left(If(drPn.Length > 0 AndAlso NTSCStr(drPn(0)!pn_descr).Trim <> "", NTSCStr(drPn(0)!pn_descr), strDescr).Trim, 40)
   End Sub

   Public Sub RecordRipristinaCESPITI(ByVal nPosition As Integer, ByVal strFilter As String)
      RipristinaRiga(dsCemo.Tables("MOVCESP"), nPosition, strFilter)
   End Sub

   ''' <summary>Gives the row at nPosition of the view (strFilter) back its values when the dialog opened (a new row goes).</summary>
   Private Shared Sub RipristinaRiga(ByVal dt As DataTable, ByVal nPosition As Integer, ByVal strFilter As String)
      ' The view repeats the grid's filter and current-row state, so nPosition points at the same
      ' row the grid shows.
      Dim dv As New DataView(dt, strFilter, "", DataViewRowState.CurrentRows)
      ' A position outside the view is ignored.
      If nPosition >= 0 And nPosition < dv.Count Then dv(nPosition).Row.RejectChanges()
   End Sub

   ''' <summary>True when the registration falls on or before the last definitive asset runs of the company.</summary>
   Private Function CespitiBloccati() As Boolean
      ' Without a company record, nothing is blocked.
      If dttDitta.Rows.Count = 0 Then Return False
      ' The earlier of the original and current dates is checked, so moving a registration out of
      ' a blocked period is refused as well.
      Dim d As Date = If(NTSCDate(strDatregOrig) < NTSCDate(strDatreg), NTSCDate(strDatregOrig), NTSCDate(strDatreg))
      With dttDitta.Rows(0)
         ' The depreciation date is compared strictly, so a registration on that very day passes.
         ' On the last accounting or register date it is blocked.
         Return d < NTSCDate(!tb_dtulcalamm) Or d <= NTSCDate(!tb_dtulcontce) Or d <= NTSCDate(!tb_dtulregce)
      End With
   End Function
#End Region

#Region "Beni usati (FRMCGUSAT)"
   Public dUsatImporto As Decimal
   ''' <summary>
   ''' The VAT row whose goods the dialog is editing; Usat_TableNewRow stamps it on each new row.
   ''' </summary>
   Public nUsatCodiva, nUsatRiga As Integer
   ''' <summary>
   ''' strUsatTipmov decides the defaults. A value ending in R gives a purchase, and one starting
   ''' with N reverses the sign.
   ''' </summary>
   Public strUsatDesciva As String = "", strUsatDescr As String = "", strUsatTipmov As String = ""
   ''' <summary>
   ''' The row added or edited last; only this row is checked before it is committed.
   ''' </summary>
   Private drUsatCorrente As DataRow

   ''' <summary>"S" when the causale's VAT rows are under the margin scheme, "N" otherwise.</summary>
   Public ReadOnly Property strMargine As String
      Get
         ' A missing causale, or any value other than S, gives N.
         Return If(dttTabcauc.Rows.Count > 0 AndAlso NTSCStr(dttTabcauc.Rows(0)!tb_margine) = "S", "S", "N")
      End Get
   End Property

   ''' <summary>The good the causale proposes on a VAT row without movements.</summary>
   Public ReadOnly Property nCodusatdef As Integer
      Get
         Return If(dttTabcauc.Rows.Count > 0, NTSCInt(dttTabcauc.Rows(0)!tb_codusat), 0)
      End Get
   End Property

   Public Sub SetDataTableUsat(ByVal strDitta As String, ByVal dt As DataTable)
      ' The current row is forgotten when the dialog's table is bound.
      drUsatCorrente = Nothing
      AddHandler dt.TableNewRow, AddressOf Usat_TableNewRow
      AddHandler dt.ColumnChanging, AddressOf Usat_ColumnChanging
      AddHandler dt.ColumnChanged, AddressOf Usat_ColumnChanged
   End Sub

   ''' <summary>A new movement belongs to the VAT row; purchase on a purchase document, sale otherwise.</summary>
   Private Sub Usat_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
      ' Defaults are written with validation suspended. The previous flag is restored rather than
      ' cleared, so suppression set by a caller survives.
      Dim bOld As Boolean = bNonValidare
      bNonValidare = True
      e.Row!mu_datregr = NTSCDate(strDatreg) : e.Row!mu_numregr = lNumeroReg : e.Row!mu_rigaregr = nUsatRiga
      ' The description is cut to 50 characters, and the quantity starts at 1.
      e.Row!mu_descr = Left(strUsatDescr.Trim, 50) : e.Row!mu_tipmov = If(strUsatTipmov.EndsWith("R"), "A", "V") : e.Row!mu_quant = 1D
      e.Row!mu_segno = SegnoUsat(NTSCStr(e.Row!mu_tipmov))
      bNonValidare = bOld
      ' The new row becomes current, so it is checked before it is committed.
      drUsatCorrente = e.Row
   End Sub

   ''' <summary>Sign of a movement: purchase and increase +1, sale and decrease -1, reversed on a credit note.</summary>
   Private Function SegnoUsat(ByVal strTipmov As String) As Integer
      ' For example, a sale V on a credit note gives -1 × -1 = +1, and a decrease D on an ordinary
      ' document gives -1.
      Return If(strTipmov = "A" Or strTipmov = "I", 1, -1) * If(strUsatTipmov.StartsWith("N"), -1, 1)
   End Function

   Private Sub Usat_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If bNonValidare Then Return
      Select Case e.Column.ColumnName.ToLower
         Case "mu_codusat"
            ' A code of 0 is allowed for an empty row; a code missing from TABUSAT is refused.
            If NTSCInt(e.ProposedValue) <> 0 AndAlso oApp.DbScalar("SELECT tb_codusat FROM TABUSAT WHERE codditt = @p0 AND tb_codusat = @p1", strDitta, NTSCInt(e.ProposedValue)) Is Nothing Then
               Rifiuta(e, "Bene usato " & NTSCInt(e.ProposedValue) & " inesistente")
            End If
         Case "mu_tipmov"
            If Not {"A", "V", "I", "D"}.Contains(NTSCStr(e.ProposedValue)) Then Rifiuta(e, "Tipo movimento non valido: indicare A, V, I o D")
      End Select
   End Sub

   Private Sub Usat_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If bNonValidare Then Return
      ' Any edited row becomes the one checked before commit.
      drUsatCorrente = e.Row
      Select Case e.Column.ColumnName.ToLower
         Case "mu_codusat" : CompletaUsat(e.Row)
         Case "mu_tipmov" : e.Row!mu_segno = SegnoUsat(NTSCStr(e.Row!mu_tipmov))
      End Select
      ' Every change that was not suppressed marks the registration as changed, description
      ' columns included.
      PrinIsChanged = True
   End Sub

   ''' <summary>Description of the good and whether another registration has sold it.</summary>
   Private Sub CompletaUsat(ByVal dr As DataRow)
      ' The second column is 1 when some sale (V) of the same good exists in another registration;
      ' this row's own registration is excluded by date and number. With no such good, both values
      ' come out blank.
      Dim dt As DataTable = oApp.DbQuery("SELECT u.tb_desusat, EXISTS (SELECT 1 FROM MOVUSAT m WHERE m.codditt = u.codditt AND m.mu_codusat = u.tb_codusat " &
                                         "AND m.mu_tipmov = 'V' AND NOT (date(m.mu_datregr) = date(@p2) AND m.mu_numregr = @p3)) FROM TABUSAT u " &
                                         "WHERE u.codditt = @p0 AND u.tb_codusat = @p1", strDitta, NTSCInt(dr!mu_codusat), NTSCDate(dr!mu_datregr), NTSCInt(dr!mu_numregr))
      ' Writing the description columns under suppression stops Usat_ColumnChanged from reacting
      ' to them.
      Dim bOld As Boolean = bNonValidare
      bNonValidare = True
      dr!xx_codusat = If(dt.Rows.Count > 0, NTSCStr(dt.Rows(0)(0)), "")
      dr!xx_ceduto = If(dt.Rows.Count > 0 AndAlso NTSCInt(dt.Rows(0)(1)) = 1, "S", "N")
      bNonValidare = bOld
   End Sub

   Public Function TestPreSalvaRigaUsat(ByVal dt As DataTable) As Boolean
      Dim dr As DataRow = drUsatCorrente
      ' There is nothing to check with no current row, or when it belongs to another table or has
      ' been deleted or detached.
      If dr Is Nothing OrElse dr.Table IsNot dt OrElse dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then Return True
      Return ControllaRigaUsat(dr)
   End Function

   Private Function ControllaRigaUsat(ByVal dr As DataRow) As Boolean
      If NTSCInt(dr!mu_codusat) = 0 Then Return Errore("Indicare il codice del bene usato")
      If NTSCDec(dr!mu_quant) <= 0 Then Return Errore("Indicare la quantità del bene usato " & NTSCInt(dr!mu_codusat))
      If NTSCDec(dr!mu_importo) <= 0 Then Return Errore("Indicare l'importo del bene usato " & NTSCInt(dr!mu_codusat))
      Return True
   End Function

   Public Sub grvUsatCancellaRiga(ByVal dt As DataTable)
      ' A deleted current row is forgotten, because reading the fields of a deleted DataRow
      ' throws.
      If drUsatCorrente IsNot Nothing AndAlso drUsatCorrente.RowState = DataRowState.Deleted Then drUsatCorrente = Nothing
      PrinIsChanged = True
   End Sub

   ''' <summary>Restores the row; bNonValidare stays set until the form has refreshed the row.</summary>
   Public Sub grvUsatRipristina(ByVal dt As DataTable, ByVal nPosition As Integer, ByVal strFilter As String)
      bNonValidare = True
      RipristinaRiga(dt, nPosition, strFilter)
   End Sub

   ''' <summary>The dialog closes when its rows are valid and add up to the taxable amount of the VAT row; empty rows go.</summary>
   Public Function frmUsatTestPreUnload(ByVal dImporto As Decimal, ByVal dt As DataTable) As Boolean
      Dim dTot As Decimal = 0
      ' A row counts as filled when it has a code or an amount, and every filled row must pass the
      ' full check.
      For Each dr As DataRow In dt.Select("mu_codusat <> 0 OR mu_importo <> 0")
         If Not ControllaRigaUsat(dr) Then Return False
         dTot += NTSCDec(dr!mu_importo)
      Next
      ' The totals must match exactly: goods of 99.99 against a taxable amount of 100.00 are
      ' refused.
      If dTot <> dImporto Then
         Return Errore("Il totale dei beni usati (" & dTot.ToString("#,##0.00") & ") deve essere uguale all'imponibile della riga IVA (" & dImporto.ToString("#,##0.00") & ")")
      End If
      ' Empty rows are removed only after every check has passed, so a refused close leaves them
      ' in place.
      For Each dr As DataRow In dt.Select("mu_codusat = 0 AND mu_importo = 0")
         dr.Delete()
      Next
      Return True
   End Function
#End Region

#Region "Apertura e salvataggio"
   Private Sub ApriCespiti(ByVal dtDat As Date, ByVal nNumreg As Integer)
      ' Both tables are loaded by the registration's date and number; movements follow their
      ' ordering, goods are ordered by VAT row.
      CaricaRighe("MOVCESP", "me_datregpn", "me_numregpn", "me_riga", MovcespReg(), dtDat, nNumreg)
      CaricaRighe("MOVUSAT", "mu_datregr", "mu_numregr", "mu_rigaregr, mu_riga", dsPrin.Tables("MOVUSAT"), dtDat, nNumreg)
   End Sub

   Private Sub CaricaRighe(ByVal strTab As String, ByVal strColData As String, ByVal strColNumero As String, ByVal strOrdine As String, ByVal dt As DataTable,
                           ByVal dtDat As Date, ByVal nNumreg As Integer)
      ' Table and column names are joined into the SQL while the values go as parameters. date()
      ' compares the calendar day only.
      For Each drDb As DataRow In oApp.DbQuery("SELECT * FROM " & strTab & " WHERE codditt = @p0 AND date(" & strColData & ") = date(@p1) AND " & strColNumero &
                                               " = @p2 ORDER BY " & strOrdine, strDitta, dtDat, nNumreg).Rows
         Dim dr As DataRow = dt.NewRow
         CopiaRiga(drDb, dr)
         ' In this single-line If, both statements after Else belong to Else: asset rows get the
         ' asset and account descriptions, while goods rows are completed by CompletaUsat.
         If strTab = "MOVUSAT" Then CompletaUsat(dr) Else dr!xx_codcesp = NTSCStr(DescrCespite(NTSCInt(dr!me_codcesp))) : dr!xx_conto = DescrConto(NTSCInt(dr!me_conto))
         dt.Rows.Add(dr)
      Next
   End Sub

   ''' <summary>
   ''' Asset movements are refused on or before the last asset runs. On a margin-scheme registration the goods of each
   ''' VAT row must add up to its taxable amount; the VAT rows are numbered as Salva numbers them, their goods with them.
   ''' </summary>
   Private Sub TestPresalvaCespiti(ByVal strTipoAgg As String, ByRef bOk As Boolean)
      ' The block applies only when asset movements exist. It is checked before the delete case,
      ' so a blocked registration cannot be deleted either.
      If MovcespReg().Select("").Length > 0 AndAlso CespitiBloccati() Then
         bOk = Errore("La registrazione ha movimenti cespiti ed è anteriore ad una delle ultime elaborazioni definitive cespiti (vedi anagrafica ditta)")
         Return
      End If
      ' A deletion skips the margin check and the renumbering.
      If strTipoAgg = "D" Then Return
      Dim drIva() As DataRow = RigheIva()
      ' Each VAT row's goods are collected by its old number before the renumbering below, so they
      ' stay with their row.
      Dim drUsat(drIva.Length - 1)() As DataRow
      For i As Integer = 0 To drIva.Length - 1
         drUsat(i) = dsPrin.Tables("MOVUSAT").Select("mu_codusat <> 0 AND mu_rigaregr = " & NTSCInt(drIva(i)!mi_riga))
         Dim dTot As Decimal = drUsat(i).Sum(Function(r) NTSCDec(r!mu_importo))
         ' The check runs only under the margin scheme and for document types 1, 2 and 4. For
         ' example, a taxable amount of 1,000 passes with goods of 600 + 400 and is refused with
         ' 600 alone, naming VAT row i + 1.
         If strMargine <> "N" AndAlso {"1", "2", "4"}.Contains(strTipoDocIva) AndAlso dTot <> NTSCDec(drIva(i)!mi_imponib) Then
            bOk = Errore("Regime del margine: i beni usati della riga IVA " & (i + 1) & " (" & dTot.ToString("#,##0.00") &
                         ") non corrispondono all'imponibile (" & NTSCDec(drIva(i)!mi_imponib).ToString("#,##0.00") & ")")
            Return
         End If
      Next
      ' The renumbering happens only after every row has passed, so a refusal leaves the numbers
      ' as they were. Goods without a code are not renumbered.
      For i As Integer = 0 To drIva.Length - 1
         drIva(i)!mi_riga = i + 1
         For Each dr As DataRow In drUsat(i)
            dr!mu_rigaregr = i + 1
         Next
      Next
   End Sub

   ''' <summary>Number each grid row gets in Salva: the rows it generates on a VAT registration first, then the grid rows with an amount.</summary>
   Private Function RigheSalvate() As Dictionary(Of Integer, Integer)
      Dim oRighe As New Dictionary(Of Integer, Integer)
      ' The generated rows come first, so numbering continues after them.
      Dim n As Integer = CostruisciRighe(True).Rows.Count
      For Each dr As DataRow In RigheReali()
         ' Rows without amounts get no number, and SalvaCespiti skips their asset movements. For
         ' example, with 2 generated rows and grid rows 5 (amount), 6 (none) and 7 (amount), the
         ' map is 5→3 and 7→4.
         If SenzaImporti(dr) Then Continue For
         n += 1
         oRighe(NTSCInt(dr!pn_riga)) = n
      Next
      Return oRighe
   End Function

   Private Sub SalvaCespiti(ByVal strTipoAgg As String, ByVal dtOrig As Date)
      ' Old rows are deleted by the original date, so a registration whose date changed loses them
      ' before they are written again with the current date.
      oApp.DbExec("DELETE FROM MOVCESP WHERE codditt = @p0 AND date(me_datregpn) = date(@p1) AND me_numregpn = @p2", strDitta, dtOrig, lNumeroReg)
      oApp.DbExec("DELETE FROM MOVUSAT WHERE codditt = @p0 AND date(mu_datregr) = date(@p1) AND mu_numregr = @p2", strDitta, dtOrig, lNumeroReg)
      ' On a deletion, the removal above is all that happens.
      If strTipoAgg = "D" Then Return
      Dim oRighe As Dictionary(Of Integer, Integer) = RigheSalvate()
      For Each dr As DataRow In MovcespReg().Select("", "me_riga")
         Dim nRigaPn As Integer = NTSCInt(dr!me_rigaregpn)
         If Not oRighe.ContainsKey(nRigaPn) Then Continue For
         ' Each movement is refreshed from the current header before it is written. Inserisci then
         ' overrides me_rigaregpn with the number the row receives in Salva.
         DatiDocumento(dr, nRigaPn)
         Inserisci("MOVCESP", "me_", dr, New Dictionary(Of String, Object) From {{"codditt", strDitta}, {"me_rigaregpn", oRighe(nRigaPn)}})
      Next
      ' Goods are renumbered 1..n across the registration in VAT-row order.
      Dim n As Integer = 0
      For Each dr As DataRow In dsPrin.Tables("MOVUSAT").Select("mu_codusat <> 0", "mu_rigaregr")
         ' Goods whose VAT row no longer exists are not written.
         If dsPrin.Tables("MOVIVA").Select("mi_riga = " & NTSCInt(dr!mu_rigaregr)).Length = 0 Then Continue For
         n += 1
         Inserisci("MOVUSAT", "mu_", dr, New Dictionary(Of String, Object) From {
            {"codditt", strDitta}, {"mu_datregr", NTSCDate(strDatreg)}, {"mu_numregr", lNumeroReg}, {"mu_riga", n}})
      Next
   End Sub
#End Region

End Class
