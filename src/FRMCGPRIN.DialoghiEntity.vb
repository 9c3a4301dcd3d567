' Handles the modal dialog requests that the entity raises as a pipe-separated event string. The
' first ten characters of each token pick a dialog. The handler opens that dialog modally and
' gives it the shared dsPrin or oClePrin where it needs them. It then writes the dialog's answer
' into e.RetValue for the caller to read. Because tokens are handled in order, a later token that
' sets RetValue overwrites an earlier one. Dialog variables are reused across tokens and disposed
' both between tokens and in Finally.
Imports SytaVan.CLN__STD
Partial Public Class FRMCGPRIN
	Inherits FRM__CHIL
	''' <summary>
	''' e is ByRef, and RetValue is how answers go back to the raiser. For several events, e.Message
	''' carries pipe-separated input values read by position.
	''' </summary>
	Public Overridable Sub GestisciEventiEntityModali(ByVal sender As Object, ByRef e As NTSEventArgs)
		Dim strRet() As String = Nothing
		Dim l_i As Integer = 0
		Dim l_tento As Integer = 0
		Dim frmSelFile As FRMCGFILE = Nothing
		Dim frmGest As FRMCGHPRF = Nothing
		Dim frmPefa As FRMCGPRFT = Nothing
		Dim frmPriPa As FRMCGPEFT = Nothing
		Dim frmAnpe As FRMCGCEMO = Nothing
		Dim frmSedi As FRMCGSEDI = Nothing
		Dim strEventi() As String
		Try
			' Requests are ignored unless the record is open or new. And is not short-circuit
			' here, so both flags are read.
			If Not oClePrin.bOpen And Not oClePrin.bNew Then
				Exit Sub
			End If
			If oClePrin.bNonValidare Then Exit Sub
			' A real request needs at least one full ten-character tag such as "CALC_SCAD:", so
			' shorter strings are dropped at once.
			If Not e.TipoEvento.Length >= 10 Then Exit Sub
			' Chained requests are handled left to right; for example, "CALC_SCAD:|VISSELSCA:"
			' first runs the schedule handling and then the schedule list.
			strEventi = e.TipoEvento.Split(New Char() {"|"})
			For l_i = 0 To strEventi.Length - 1
				' Disposes the dialog left over from the previous token, so each kind of dialog
				' has at most one live instance.
				If Not IsNothing(frmSelFile) Then frmSelFile.Dispose()
				If Not IsNothing(frmGest) Then frmGest.Dispose()
				If Not IsNothing(frmPefa) Then frmPefa.Dispose()
				If Not IsNothing(frmPriPa) Then frmPriPa.Dispose()
				If Not IsNothing(frmAnpe) Then frmAnpe.Dispose()
				If Not IsNothing(frmSedi) Then frmSedi.Dispose()
				' The tag includes its trailing colon, and text after it in the token is not used.
				' A tag that matches no case does nothing.
				Select Case strEventi(l_i).Substring(0, 10)
					Case "CALC_SCAD:" 'Gestione scadenze, conto principale
						If edTotdoc.Enabled And edTotdoc.Visible Then
							edTotdoc.Focus()
							edTotdoc.Focus()
						End If
						' Runs the schedule logic through the button's own click handler. If
						' bDopoScadSalva is set afterwards, it is cleared before Salva, so one
						' request saves only once.
						cmdScadenze_Click(cmdScadenze, Nothing)
						If bDopoScadSalva Then
							bDopoScadSalva = False
							Me.Salva()
						End If
					Case "VISSELSCA:"
						'Visualizza Elenco scadenze e ritorna chiavi dell’elemento selezionato 
						Dim pDatiPass As New CLE__CLDP
						' The child reads dPar1 (the currency) and the caller tag in strPar2.
						' strPar1 starts empty and is read back afterwards, so RetValue stays
						' empty unless the child fills it.
						pDatiPass.dPar1 = NTSCInt(edValuta.Text)
						pDatiPass.strPar1 = ""
						pDatiPass.strPar2 = "BNCGPRIN:SELSCAD"
						oMenu.RunChild("SytaVan", "FRMCGSESC", _
							"", DittaCorrente, "", "BNCGSESC", pDatiPass, "", True, True)
						e.RetValue = pDatiPass.strPar1
						Me.Cursor = Cursors.WaitCursor
					Case "VISSELDIS:"
						'Visualizza Elenco effetti, ritorna chiavi dell’elem. selezionato 
						frmSedi = NTSNewFormModal("FRMCGSEDI")
						frmSedi.strChiamante = "VISSELDIS"
						frmSedi.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmSedi.oClePrin = Me.oClePrin
						frmSedi.ShowDialog()
						' If the dialog is cancelled, RetValue is empty. If it is confirmed,
						' RetValue holds §-separated conditions for open items (sc_flsaldato 'N'),
						' with dates formatted by CDataSQL. For example, year 2023 and number 5
						' give "…§sc_anndist = 2023§sc_numdist = 5§…".
						If Not frmSedi.bOk Then
							e.RetValue = ""
						Else
							e.RetValue = "sc_tippaga = " & frmSedi.cbTipopag.SelectedValue.ToString & _
								"§sc_anndist = " & frmSedi.edAnno.Text & _
								"§sc_numdist = " & frmSedi.edNumero.Text & _
								"§sc_flsaldato = 'N'" & _
								"§sc_datsca >= " & CDataSQL(frmSedi.edDatScadDa.Text) & _
								"§sc_datsca <= " & CDataSQL(frmSedi.edDatScadA.Text)
						End If
					Case "VISSELRIB:"
						'Visualizza Elenco ricevute bancarie, ritorna chiavi dell’elem. selezionato
						frmSedi = NTSNewFormModal("FRMCGSEDI")
						frmSedi.strChiamante = "VISSELRIB"
						frmSedi.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmSedi.oClePrin = Me.oClePrin
						frmSedi.ShowDialog()
						If Not frmSedi.bOk Then
							e.RetValue = ""
						Else
							' Same dialog as VISSELDIS, but it filters on sc_flsaldato 'S' and the
							' distinta number is chosen by ckBanca.
							e.RetValue = "sc_tippaga = " & frmSedi.cbTipopag.SelectedValue.ToString & _
								"§sc_flsaldato = 'S'" & _
								"§sc_datsca >= " & CDataSQL(frmSedi.edDatScadDa.Text) & _
								"§sc_datsca <= " & CDataSQL(frmSedi.edDatScadA.Text) & _
								"§sc_anndist = " & frmSedi.edAnno.Text
							' With the bank box unchecked, the exact number is used. With it
							' checked, any nonzero number matches, and a bank code is added only
							' when edBanca is nonzero; for example, bank 12 adds "§sc_codbanc =
							' 12".
							If Not frmSedi.ckBanca.Checked Then
								e.RetValue = e.RetValue & "§sc_numdist = " & frmSedi.edNumero.Text
							Else
								e.RetValue = e.RetValue & "§sc_numdist <> 0"
								If NTSCInt(frmSedi.edBanca.Text) <> 0 Then
									e.RetValue = e.RetValue & "§sc_codbanc = " & NTSCInt(frmSedi.edBanca.Text).ToString
								End If
							End If
						End If
					Case "VISSELPT_:" 'B.Post 
						' The three file cases differ only in the title. RetValue is the chosen
						' path, or "" if the dialog is cancelled.
						frmSelFile = NTSNewFormModal("FRMCGFILE")
						frmSelFile.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmSelFile.Text = oApp.Tr(Me, 128097015993745705, "Seleziona file BancoPosta")
						frmSelFile.ShowDialog()
						e.RetValue = IIf(frmSelFile.bOk, frmSelFile.edFile.Text, "").ToString
					Case "VISSELMAV:" 'Avvisi mav
						frmSelFile = NTSNewFormModal("FRMCGFILE")
						frmSelFile.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmSelFile.Text = oApp.Tr(Me, 128097015973069225, "Seleziona file MAV")
						frmSelFile.ShowDialog()
						e.RetValue = IIf(frmSelFile.bOk, frmSelFile.edFile.Text, "").ToString
					Case "VISSELPVR:" 'Pagamento con avviso 
						frmSelFile = NTSNewFormModal("FRMCGFILE")
						frmSelFile.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmSelFile.Text = oApp.Tr(Me, 128097015958501705, "Seleziona file PVR")
						frmSelFile.ShowDialog()
						e.RetValue = IIf(frmSelFile.bOk, frmSelFile.edFile.Text, "").ToString
					Case "VISSELIVA:"
						frmGest = NTSNewFormModal("FRMCGHPRF")
						frmGest.Init(oMenu, Nothing, DittaCorrente, Nothing)
						Dim oControl As Control
						frmGest.Text = oApp.Tr(Me, 128098984643086775, "IVA ad esegibilità differita: Elenco fatture aperte")
						frmGest.strTipork = "I"
						frmGest.ds = Me.dsPrin
						' Finds which control started the request. If the last focused control is
						' cmdProfRitCesp, NTSLastControlFocussed is asked a second time. Without
						' IVA registration, the grid always counts as the source.
						oControl = NTSLastControlFocussed()
						If oControl.Equals(cmdProfRitCesp) Then oControl = NTSLastControlFocussed()
						If Not oClePrin.bRegistrazIva Then oControl = Me.grContr
						' The source fixes the amount and account. A grid source uses
						' xx_importoda, pn_conto and xx_conto from the current row. The total
						' fields use edTotdoc and the header account. Any other control leaves the
						' dialog's defaults unchanged.
						Select Case oControl.Name
							Case grContr.Name
								frmGest.dImporto = NTSCDec(grvContr.NTSGetCurrentDataRow.Item("xx_importoda"))
								frmGest.lbConto.Text = grvContr.NTSGetCurrentDataRow.Item("pn_conto").ToString
								frmGest.lbDesconto.Text = grvContr.NTSGetCurrentDataRow.Item("xx_conto").ToString
							Case edTotdoc.Name
								frmGest.dImporto = NTSCDec(edTotdoc.Text)
								frmGest.lbConto.Text = edConto.Text
								frmGest.lbDesconto.Text = oClePrin.strContoCF.Trim
							Case edTotdocv.Name
								frmGest.dImporto = NTSCDec(edTotdoc.Text)
								frmGest.lbConto.Text = edConto.Text
								frmGest.lbDesconto.Text = oClePrin.strContoCF.Trim
						End Select
						frmGest.ShowDialog()
						If frmGest.bOk Then
							' The reply has the form "datreg|numreg|rigareg"; for example,
							' strDatreg with number 15 and row 3 gives strDatreg & "|15|3".
							e.RetValue = frmGest.strDatreg & "|" & frmGest.lNumreg.ToString & "|" & frmGest.lRigareg.ToString
						Else
							e.RetValue = ""
						End If
						' Focus goes back to the grid only when the grid was the source; otherwise
						' the form itself takes focus.
						If oControl.Name = grContr.Name Then
							oControl.Focus()
						Else
							Me.Focus()
						End If
					Case "VISSELPRO:" 'Per sapere che ho premuto su profess/ritenute cespiti, e cmdprofritcesp 
						frmGest = NTSNewFormModal("FRMCGHPRF")
						frmGest.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmGest.Text = oApp.Tr(Me, 128128306159863825, "Gestione Professionisti: Elenco fatture aperte")
						frmGest.strTipork = "P"
						frmGest.ds = dsPrin
						' e.Message is read by position as amount|account|description|credit-note
						' value. Fewer than four fields would make the indexing throw, which is
						' caught below.
						strRet = e.Message.Split(New Char() {"|"})
						frmGest.dImporto = NTSCDec(strRet(0))
						frmGest.lbConto.Text = strRet(1)
						frmGest.lbDesconto.Text = strRet(2)
						frmGest.bIsregIva = oClePrin.bRegistrazIva
						frmGest.bIsNotaCred = strRet(3)
						Dim cntrl As Control
						cntrl = NTSLastControlFocussed()
						' Here the source control is used only to restore focus after the dialog
						' closes.
						If cntrl.Equals(cmdProfRitCesp) Then cntrl = NTSLastControlFocussed()
						If Not oClePrin.bRegistrazIva Then cntrl = grContr
						frmGest.ShowDialog()
						If frmGest.bOk Then
							e.RetValue = frmGest.strDatreg & "|" & frmGest.lNumreg.ToString & "|" & frmGest.lRigareg.ToString
						Else
							e.RetValue = ""
						End If
						If cntrl.Name = grContr.Name Then
							cntrl.Focus()
						Else
							Me.Focus()
						End If
					Case "VISPROFFT:" 'Per sapere che invoco professionisti prima nota 
						strRet = e.Message.Split(New Char() {"|"}) 'fattura, conto, conto
						frmPefa = NTSNewFormModal("FRMCGPRFT")
						frmPefa.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmPefa.oclePrin = Me.oClePrin
						frmPefa.ds = Me.dsPrin
						frmPefa.bIsFattura = True
						frmPefa.nPnRiga = 1
						frmPefa.strDesconto = oClePrin.strContoCF.Trim
						frmPefa.strTipork = strRet(0)
						frmPefa.ShowDialog()
						' RetValue is the withholding amount from edRitenuta, returned as decimal
						' text whether or not the dialog was confirmed. Only strRet(0) is used.
						e.RetValue = NTSCDec(frmPefa.edRitenuta.Text).ToString
					Case "VISPROFPG:"
						strRet = e.Message.Split(New Char() {"|"}) 'fattura, conto principale riga, conto cliente, progressivo.
						frmPefa = NTSNewFormModal("FRMCGPRFT")
						frmPefa.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmPefa.oclePrin = oClePrin
						frmPefa.ds = Me.dsPrin
						frmPefa.bIsFattura = False
						' By code, strRet(0) is the type, strRet(1) the account description and
						' strRet(2) the row number. Nothing is written to RetValue.
						frmPefa.nPnRiga = NTSCInt(strRet(2))
						frmPefa.strDesconto = strRet(1)
						frmPefa.strTipork = strRet(0)
						frmPefa.ShowDialog()
					Case "VISPEANPE:"
						'Visualizza Gestione anagrafica percipienti 
						oMenu.RunChild("BSPEANPE", "CLSPEANPE", oApp.Tr(Me, 128154847531425538, "Gestione anagrafica percipienti"), DittaCorrente, "", "", Nothing, "NUOV:" & e.Message.PadLeft(9, "0"c), True, True)
					Case "VISSELRIT:"
						'Visualizza Elenco notule e restituisce valori e chiavi dell’elemento selezionato 
						frmGest = NTSNewFormModal("FRMCGHPRF")
						frmGest.Init(oMenu, Nothing, DittaCorrente, Nothing)
						frmGest.Text = oApp.Tr(Me, 128152281432621107, "Gestione ritenute: Elenco notule aperte")
						frmGest.strTipork = "N"
						frmGest.ds = Me.dsPrin
						strRet = e.Message.Split(New Char() {"|"})
						frmGest.dImporto = NTSCDec(strRet(0))
						frmGest.lbConto.Text = strRet(1)
						frmGest.lbDesconto.Text = strRet(2)
						Dim oControl As Control
						oControl = NTSLastControlFocussed()
						If oControl.Equals(cmdProfRitCesp) Then oControl = NTSLastControlFocussed()
						If Not oClePrin.bRegistrazIva Then oControl = Me.grContr
						frmGest.ShowDialog()
						If frmGest.bOk Then
							' Unlike VISSELIVA, this reply adds lProgr as a fourth field:
							' "datreg|numreg|rigareg|progr".
							e.RetValue = frmGest.strDatreg & "|" & frmGest.lNumreg.ToString & "|" & frmGest.lRigareg.ToString & "|" & frmGest.lProgr.ToString
						Else
							e.RetValue = ""
						End If
						If oControl.Name = grContr.Name Then
							oControl.Focus()
						Else
							Me.Focus()
						End If
					Case "VISSERITF:"
						'Visualizza Elenco fatture professionisti/ritenute cespiti 
						If (oMenu.ModuliDittaDitt(DittaCorrente) And 1048576) <> 0 Then
							frmGest = NTSNewFormModal("FRMCGHPRF")
							frmGest.Init(oMenu, Nothing, DittaCorrente, Nothing)
							frmGest.Text = oApp.Tr(Me, 128153375189041879, "Gestione ritenute: Elenco fatture aperte")
							frmGest.strTipork = "R"
							frmGest.ds = Me.dsPrin
							strRet = e.Message.Split(New Char() {"|"}) 'fattura, conto principale riga, conto cliente,
							frmGest.dImporto = NTSCDec(strRet(0))
							frmGest.lbConto.Text = strRet(1)
							frmGest.lbDesconto.Text = strRet(2)
							' e.Message is read by position as
							' amount|account|description|credit-note value, the same layout as
							' VISSELPRO.
							frmGest.bIsNotaCred = strRet(3)
							frmGest.bIsregIva = Me.oClePrin.bRegistrazIva
							Dim cntrl As Control
							cntrl = NTSLastControlFocussed()
							If cntrl.Equals(cmdProfRitCesp) Then cntrl = NTSLastControlFocussed()
							If Not oClePrin.bRegistrazIva Then cntrl = Me.grContr
							frmGest.ShowDialog()
							If frmGest.bOk Then
								e.RetValue = frmGest.strDatreg & "|" & frmGest.lNumreg.ToString & "|" & frmGest.lRigareg.ToString & "|" & frmGest.lProgr.ToString
							Else
								e.RetValue = ""
							End If
							If cntrl.Name = grContr.Name Then
								cntrl.Focus()
							Else
								Me.Focus()
							End If
						End If
					Case "VISRITFAT:"
						If (oMenu.ModuliDittaDitt(DittaCorrente) And 1048576) <> 0 Then
							strRet = e.Message.Split(New Char() {"|"}) 'fattura, conto 
							frmPriPa = NTSNewFormModal("FRMCGPEFT")
							frmPriPa.Init(oMenu, Nothing, DittaCorrente, Nothing)
							frmPriPa.oclePrin = Me.oClePrin
							frmPriPa.bIsFattura = True
							frmPriPa.nPnRiga = 1
							frmPriPa.strDesconto = strRet(0)
							frmPriPa.ds = Me.dsPrin
							frmPriPa.ShowDialog()
							' The reply is the withheld total, the other-contributions total and
							' the third total, joined with pipes.
							e.RetValue = frmPriPa.dTotRitenut.ToString & "|" & frmPriPa.dTotAltriprev.ToString & "|" & frmPriPa.dTotPrritenutper.ToString
						Else
							' Without the module, the reply still has three fields, so a caller
							' that splits on "|" gets three zeros.
							e.RetValue = "0|0|0"
						End If
					Case "VISRITPAG:"
						If (oMenu.ModuliDittaDitt(DittaCorrente) And 1048576) <> 0 Then
							strRet = e.Message.Split(New Char() {"|"}) 'conto riga, conto cliente,
							frmPriPa = NTSNewFormModal("FRMCGPEFT")
							frmPriPa.Init(oMenu, Nothing, DittaCorrente, Nothing)
							frmPriPa.oclePrin = Me.oClePrin
							frmPriPa.bIsFattura = False
							' For payments, the row number is the first field of e.Message and the
							' description is the second.
							frmPriPa.nPnRiga = NTSCInt(strRet(0))
							frmPriPa.strDesconto = strRet(1)
							frmPriPa.ds = Me.dsPrin
							frmPriPa.ShowDialog()
							e.RetValue = frmPriPa.dTotRitenut.ToString & "|" & frmPriPa.dTotAltriprev.ToString & "|" & frmPriPa.dTotPrritenutper.ToString
						Else
							e.RetValue = "0|0|0"
						End If
					Case "VISCESPIN:"
						' Gated by module bit 256. The dialog gets oClePrin and its dsCemo
						' directly, so its work stays in the entity's data. No RetValue is set.
						If (oMenu.ModuliDittaDitt(DittaCorrente) And 256) <> 0 Then
							strRet = e.Message.Split(New Char() {"|"})
							frmAnpe = NTSNewFormModal("FRMCGCEMO")
							frmAnpe.Init(oMenu, Nothing, DittaCorrente, Nothing)
							frmAnpe.InitEntity(oClePrin, oClePrin.dsCemo)
							frmAnpe.ShowDialog()
						End If
				End Select
			Next
		Catch ex As Exception
			' The error is passed to GestError and not rethrown. RetValue keeps whatever earlier
			' tokens set.
			Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		Finally
			' Runs on both normal and failing exits and disposes whatever dialogs are still
			' referenced. The variables are then cleared.
			If Not IsNothing(frmSelFile) Then frmSelFile.Dispose()
			If Not IsNothing(frmGest) Then frmGest.Dispose()
			If Not IsNothing(frmPefa) Then frmPefa.Dispose()
			If Not IsNothing(frmPriPa) Then frmPriPa.Dispose()
			If Not IsNothing(frmAnpe) Then frmAnpe.Dispose()
			If Not IsNothing(frmSedi) Then frmSedi.Dispose()
			frmSelFile = Nothing
			frmGest = Nothing
			frmPefa = Nothing
			frmPriPa = Nothing
			frmAnpe = Nothing
			frmSedi = Nothing
		End Try
	End Sub
End Class
