' Lets the user edit the professional-fee data for one line of a registration, using either the
' PRFATT table (when bIsFattura is True) or the PRINCPAG table of the caller's shared DataSet ds.
' The caller sets ds, oclePrin, bIsFattura, nPnRiga, strTipork and strDesconto before showing the
' form. On Load the matching rows are moved out of ds into the private copy dsLoc, which dcLoc
' binds to the controls. On a confirmed close they are imported back into ds. cmdOk sets
' bConferma, and FormClosing reads it to decide whether to copy rows back.
Imports System.Windows.Forms
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__CLDP

Partial Public Class FRMCGPRFT
    Inherits FRM__CHIL

    ''' <summary>
    ''' Caller-supplied state follows. oclePrin must be assigned before Load, which subscribes to
    ''' its RemoteEvent and reads its strDatreg and lNumeroReg. nPnRiga is matched against the
    ''' rigareg column. strTipork must be "1" to "4" for lbTipork to get a caption.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    Public oclePrin As CLECGPRIN
    Public bIsFattura As Boolean
    Public nPnRiga As Integer = 0
    Public strTipork As String = ""
    Public ds As DataSet
    ''' <summary>
    ''' dsLoc holds a one-table clone of PRFATT or PRINCPAG with only this line's rows. dcLoc is the
    ''' binding source over that table, so edits never touch ds until the form closes with
    ''' confirmation.
    ''' </summary>
    Public dsLoc As New DataSet
    Public dcLoc As New BindingSource
    Public strDesconto As String = ""
    ''' <summary>
    ''' Set only by cmdOk_Click and reset to False at the end of Load and of FormClosing, so any
    ''' other way of closing counts as not confirmed.
    ''' </summary>
    Public bConferma As Boolean = False


    ''' <summary>
    ''' Always returns True. MinimumSize is taken from the designer size right after
    ''' InitializeComponent, and Load later lowers it by the payments frame height.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, _
        Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta means the application's current company is used.
        If Ditta <> "" Then DittaCorrente = Ditta Else DittaCorrente = oApp.Ditta
        GctlTipoDoc = "" ' Tipo Documento associato

        InitializeComponent()

        MinimumSize = Size

        Return True
    End Function

	Public Sub InitControls()

		' Control setup is bracketed by InitControlsBeginEndInit with False then True. The True
		' call is outside the Try, so it runs even when a parameter call fails.
		InitControlsBeginEndInit(Me, False)
		Try
			' Amount fields share oApp.FormatImporti, a maximum length of 15 and a range of 0 to
			' 999999999999999. The totals, IVA, taxable amount and Importo fields further down get
			' only the format.
			edRitenuta.NTSSetParam(oMenu, oApp.Tr(Me, 128230022919723314, "Ritenuta"), _
			  oApp.FormatImporti, 15, 0, 999999999999999)
			edSpeant.NTSSetParam(oMenu, oApp.Tr(Me, 128230022919879487, "Spese anticipate"), _
			 oApp.FormatImporti, 15, 0, 999999999999999)
			edCompenso.NTSSetParam(oMenu, oApp.Tr(Me, 128230022920035660, "Compenso"), _
			  oApp.FormatImporti, 15, 0, 999999999999999)

			edDescCron.NTSSetParam(oMenu, oApp.Tr(Me, 128230022920191833, "Descrizione per registro cronologico"), 30, True)
			edConcass.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022920348006, "Conto cass/banca"), 6)
			edImpcasban.NTSSetParam(oMenu, oApp.Tr(Me, 128230022920504179, "Importo cassa/banca"), _
			oApp.FormatImporti, 15, 0, 999999999999999)
			edImpTerzi.NTSSetParam(oMenu, oApp.Tr(Me, 128230022920660352, "Importo da indicare nella colonna c/o terzi"), _
			oApp.FormatImporti, 15, 0, 999999999999999)
			edAnno.NTSSetParam(oMenu, oApp.Tr(Me, 128230022920816525, "Anno"), "0", 4, 0, 2099)
			edTipass.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022920972698, "Tipo assogettamento"), 248)
			edPercRit.NTSSetParam(oMenu, oApp.Tr(Me, 128230022921128871, "Percentuale ritenuta"), _
			oApp.FormatSconti)
			edPercImp.NTSSetParam(oMenu, oApp.Tr(Me, 128230022921285044, "Percentuale imponibile"), _
			oApp.FormatSconti)
			edTotinc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022921441217, "Totale incassato/pagato"), _
			oApp.FormatImporti)
			edTotdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022921597390, "Totale documento"), _
			oApp.FormatImporti)
			edIva.NTSSetParam(oMenu, oApp.Tr(Me, 128230022921753563, "Iva"), _
			oApp.FormatImporti)
			edImpon.NTSSetParam(oMenu, oApp.Tr(Me, 128230022921909736, "Imponibile"), _
			oApp.FormatImporti)
			edImporto.NTSSetParam(oMenu, oApp.Tr(Me, 128230022922065909, "Importo"), _
			oApp.FormatImporti)

			' Runs any script registered for "InitControls" after all parameters are set, so a
			' script can override them.
			NTSScriptExec("InitControls", Me, Nothing)

		Catch ex As Exception
			GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
		InitControlsBeginEndInit(Me, True)

	End Sub


    Overridable Sub Bindcontrols()
        Try
            ' Existing bindings are cleared first so the field map can be rebuilt for the current
            ' mode.
            NTSFormClearDataBinding(Me)
            ' Invoice mode binds only document-level fields and binds none of the payment fields
            ' (date, cash/bank account, c/o third-party amount, chronological description). Those
            ' controls sit in the part of the form that Load hides for invoices.
            If Me.bIsFattura Then
                lbConto.NTSDbField = "prfatt.rx_conto"
                lbDatdoc.NTSDbField = "prfatt.rx_datdoc"
                lbAlfdoc.NTSDbField = "prfatt.rx_alfdoc"
                lbNumdoc.NTSDbField = "prfatt.rx_numdoc"
                edTotdoc.NTSDbField = "prfatt.rx_totdoc"
                edIva.NTSDbField = "prfatt.rx_iva"
                edTotinc.NTSDbField = "prfatt.rx_netto"
                edSpeant.NTSDbField = "prfatt.rx_nonsogg"
                edCompenso.NTSDbField = "prfatt.rx_compens"
                edRitenuta.NTSDbField = "prfatt.rx_ritenut"
                edPercRit.NTSDbField = "prfatt.rx_perrite"
                edPercImp.NTSDbField = "prfatt.rx_percomp"
                edAnno.NTSDbField = "prfatt.rx_7annoc"
                edImpon.NTSDbField = "prfatt.xx_imponrit"

                edTipass.NTSDbField = "prfatt.rx_codrtac"
                lbTipass.NTSDbField = "prfatt.xx_codrtac"

            Else
                lbConto.NTSDbField = "princpag.rxp_conto"
                lbDatdoc.NTSDbField = "princpag.rxp_datdoc"
                lbAlfdoc.NTSDbField = "princpag.rxp_alfdoc"
                lbNumdoc.NTSDbField = "princpag.rxp_numdoc"
                edTotdoc.NTSDbField = "princpag.xx_totdoc"
                edIva.NTSDbField = "princpag.xx_iva"
                edTotinc.NTSDbField = "princpag.xx_netto"
                edSpeant.NTSDbField = "princpag.xx_nonsogg"
                edCompenso.NTSDbField = "princpag.xx_compens"
                edRitenuta.NTSDbField = "princpag.xx_ritenut"
                edPercRit.NTSDbField = "princpag.rxp_perrite"
                edPercImp.NTSDbField = "princpag.rxp_percomp"
                edAnno.NTSDbField = "princpag.rxp_7annoc"

                ' edTipass binds to xxx_codrtac and lbTipass to xx_codrtac here, while invoice
                ' mode binds rx_codrtac and xx_codrtac.
                edTipass.NTSDbField = "princpag.xxx_codrtac"
                lbTipass.NTSDbField = "princpag.xx_codrtac"

                edImpon.NTSDbField = "princpag.xx_imponrit"
                lbDatInc.NTSDbField = "princpag.rxp_datreg"
                edImporto.NTSDbField = "princpag.rxp_totincpag"
                edImpTerzi.NTSDbField = "princpag.rxp_impcterzi"
                edImpcasban.NTSDbField = "princpag.rxp_impcasban"
                edConcass.NTSDbField = "princpag.rxp_concasban"
                edDescCron.NTSDbField = "princpag.rxp_desconcb"
            End If

            ' Bindings take effect only after the NTSDbField names are set, and dcLoc must already
            ' point at the dsLoc table, which Load sets before calling this method.
            NTSFormAddDataBinding(Me.dcLoc, Me)

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGPRFT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dr() As DataRow
        Dim dt As New DataTable
        Dim conta As Integer = 0
        Try
            AddHandler oclePrin.RemoteEvent, AddressOf GestisciEventiEntity
            Me.InitControls()
            ' The minimum height excludes fmPagamenti so the form can shrink when the payments
            ' frame is hidden in invoice mode.
            Me.MinimumSize = New System.Drawing.Size(Me.Width, Me.Height - Me.fmPagamenti.Height)
            edImpTerzi.Enabled = True
            If Me.bIsFattura Then
                ' Clone copies only the schema, so dsLoc starts empty with the same columns and
                ' the same table name. The later Tables("PRFATT") and Tables("PRINCPAG") lookups
                ' on dsLoc rely on that name.
                dt = ds.Tables("PRFATT").Clone
            Else
                dt = ds.Tables("PRINCPAG").Clone
            End If


            ' Clearing dsLoc first means a second Load never leaves a stale table behind, and the
            ' Add call cannot clash with an existing table name.
            dsLoc.Tables.Clear()
            dsLoc.Tables.Add(dt)
            If bIsFattura Then
                lbFtReg.Visible = False
                ' Rows are selected by registration date, number and line. For example, nPnRiga =
                ' 3 with lNumeroReg = 15 gives a filter ending "AND rx_numreg = 15 AND rx_rigareg
                ' = 3". The date goes through CDataSQL to match the filter syntax.
                dr = ds.Tables("PRFATT").Select("rx_datreg = " & CDataSQL(oclePrin.strDatreg) & " AND rx_numreg = " & _
                 oclePrin.lNumeroReg.ToString & " AND rx_rigareg = " & nPnRiga.ToString)
                For conta = 0 To dr.Length - 1
                    dsLoc.Tables("PRFATT").ImportRow(dr(conta))
                    ' Each matched row is copied into dsLoc and then deleted from ds. While the
                    ' form is open the line exists only in the local copy, and FormClosing copies
                    ' it back only when bConferma is True.
                    dr(conta).Delete()
                Next
                ' AcceptChanges marks the imported rows as unchanged, so later edits in the form
                ' are tracked against the loaded values.
                dsLoc.Tables("PRFATT").AcceptChanges()
                dcLoc.DataSource = dsLoc.Tables("PRFATT")
                ' oclePrin gets the local table so its own checks and events work on the same rows
                ' the controls edit.
                oclePrin.SetDataTablePROFESS(DittaCorrente, bIsFattura, dsLoc.Tables("PRFATT"))
            Else
                dr = ds.Tables("PRINCPAG").Select("rxp_datreg = " & CDataSQL(oclePrin.strDatreg) & " AND rxp_numreg = " & _
                  oclePrin.lNumeroReg.ToString & " AND rxp_rigareg = " & nPnRiga.ToString)

                For conta = 0 To dr.Length - 1
                    dsLoc.Tables("PRINCPAG").ImportRow(dr(conta))
                    dr(conta).Delete()
                Next
                dsLoc.Tables("PRINCPAG").AcceptChanges()
                dcLoc.DataSource = dsLoc.Tables("PRINCPAG")
                oclePrin.SetDataTablePROFESS(DittaCorrente, bIsFattura, dsLoc.Tables("PRINCPAG"))
                If dsLoc.Tables("PRINCPAG").Rows.Count > 0 Then
                    ' A nonzero rxp_numregr on the first local row shows the linked registration
                    ' number and date in lbFtReg, and it also locks edImpTerzi. Otherwise, or when
                    ' no rows were found, the label is hidden.
                    If NTSCInt(dsLoc.Tables("PRINCPAG").Rows(0)("rxp_numregr")) <> 0 Then
                        lbFtReg.Text = oApp.Tr(Me, 129110703821466205, "Reg. n°|" & dsLoc.Tables("PRINCPAG").Rows(0)("rxp_numregr").ToString & _
                         "| del |" & NTSCDate(dsLoc.Tables("PRINCPAG").Rows(0)("rxp_datregr")).ToShortDateString & "|")
                        edImpTerzi.Enabled = False
                        GctlSetVisEnab(lbFtReg, True)
                    Else
                        lbFtReg.Visible = False
                    End If
                Else
                    lbFtReg.Visible = False
                End If
            End If
            Me.Bindcontrols()
            If Me.bIsFattura Then

                ' In invoice mode the form shrinks by the payments frame height, which matches the
                ' MinimumSize set above. The ritenuta, compenso, spese anticipate, year and tipo
                ' assoggettamento fields are handed to GctlSetVisEnab with False.
                Me.Height = Me.Height - Me.fmPagamenti.Height
                fmPagamenti.Visible = False
                GctlSetVisEnab(cmdIncassi, False)
                GctlSetVisEnab(edAnno, False)
                GctlSetVisEnab(edTipass, False)
                GctlSetVisEnab(edSpeant, False)
                GctlSetVisEnab(edRitenuta, False)
                GctlSetVisEnab(edCompenso, False)
                Select Case strTipork
                    Case "1"
                        lbTipork.Text = oApp.Tr(Me, 128112810392376622, "Fattura emessa a cliente")
                    Case "2"
                        lbTipork.Text = oApp.Tr(Me, 128112810537858094, "Nota accredito a cliente")
                    Case "3"
                        lbTipork.Text = oApp.Tr(Me, 128112810580784494, "Fattura ricevuta da fornitore")
                    Case "4"
                        lbTipork.Text = oApp.Tr(Me, 128112810611691502, "Nota accredito da fornitore")
                End Select
            Else

                ' In payment mode the same document fields are only disabled and the payments
                ' frame is shown, so the invoice values stay visible as read-only context.
                cmdIncassi.Enabled = False
                fmPagamenti.Visible = True
                edAnno.Enabled = False
                edTipass.Enabled = False
                edSpeant.Enabled = False
                edRitenuta.Enabled = False
                edCompenso.Enabled = False
                Select Case strTipork
                    Case "1"
                        lbTipork.Text = oApp.Tr(Me, 128112810769192366, "Incasso")
                    Case "2"
                        lbTipork.Text = oApp.Tr(Me, 128112810746090158, "Nota accred. a cliente a storno fatt.")
                    Case "3"
                        lbTipork.Text = oApp.Tr(Me, 128112810723612334, "Pagamento")
                    Case "4"
                        lbTipork.Text = oApp.Tr(Me, 128112810708158830, "Nota accred. da fornitore a storno fatt.")
                End Select
            End If
            lbDescr.Text = strDesconto
            Me.GctlSetRoules()
            ' Bindings are refreshed and the cursor moved to the first row only after
            ' GctlSetRoules has run, so the controls show the first local row with the final
            ' enabled states.
            Me.dcLoc.ResetBindings(False)
            dcLoc.MoveFirst()
            bConferma = False
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub FRMCGPRFT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim conta As Integer = 0
        Try
            ' frmPrftTestPreUnload gets the confirm flag, the document type and the current bound
            ' row, so dcLoc is assumed to have a current row. A False result cancels the close and
            ' keeps the user on the form with dsLoc untouched.
            If Not oclePrin.frmPrftTestPreUnload(bConferma, strTipork, CType(dcLoc.Current, DataRowView).Row) Then
                e.Cancel = True
            Else
                If bConferma Then
                    If bIsFattura Then
                        For conta = 0 To dsLoc.Tables("PRFATT").Rows.Count - 1
                            ' ImportRow appends copies of the local rows to the shared table.
                            ' AcceptChanges then commits them together with the deletions made in
                            ' Load, leaving ds with the edited version of the line.
                            ds.Tables("PRFATT").ImportRow(dsLoc.Tables("PRFATT").Rows(conta))
                        Next
                        ds.Tables("PRFATT").AcceptChanges()
                    Else
                        For conta = 0 To dsLoc.Tables("PRINCPAG").Rows.Count - 1
                            ds.Tables("PRINCPAG").ImportRow(dsLoc.Tables("PRINCPAG").Rows(conta))
                        Next
                        ds.Tables("PRINCPAG").AcceptChanges()
                    End If
                End If
            End If
            ' Resetting here means a close that was vetoed, or a later close by another route, is
            ' treated as unconfirmed unless OK is pressed again.
            bConferma = False
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Try
            oApp.MsgBoxInfo(oApp.Tr(Me, 128112735764095387, "Totale documento: Totale documento - Ritenuta fornitore - Enasarco - Contr. a carico percip." & vbCrLf & _
              "IVA                       : Importo totale dell'IVA rilevata nella registrazione di prima nota " & vbCrLf & _
              "Spese anticipate  : Normalmente la somma degli imponibili con codici IVA non imponibili/esenti" & vbCrLf & _
              "Compenso netto  : Totale documento - Iva - Spese anticipate + Ritenuta fornitore + Enasarco + Contr. a carico percip." & vbCrLf & _
              "Ritenuta               : Ritenuta da applicare su documenti emessi" & vbCrLf & vbCrLf & _
              "Il 'Tipo assogettamento' è obbligatorio solo nella registrazione dei documenti emessi" & vbCrLf & vbCrLf & _
              "Spese c/o Terzi: in incassi/pagamenti vengono gestite automaticamente in base al valore di 'Spese anticipate' indicato nella fattura"))
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim strMsg As String = ""
        Try
            ' The flag must be set before Close, because FormClosing reads it synchronously to
            ' decide whether to write the rows back to ds.
            bConferma = True
            Me.Close()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdIncassi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIncassi.Click
        Try
            ' The text shown comes entirely from oclePrin for the current line nPnRiga. In payment
            ' mode the button is disabled, and in invoice mode it is handed to GctlSetVisEnab with
            ' False.
            oApp.MsgBoxInfo(oclePrin.ProfessGetMgsboxIncassiAssociati(nPnRiga))
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
