' These are toolbar click handlers for a form that edits a journal registration: a header of
' editors plus a grid (grvContr) over the PRINOT table of dsPrin, with oClePrin holding the entity
' state. Some handlers only call SelScad with a different flag pattern or call a single oClePrin
' method. Others first check oClePrin's mode flags (bNew, bOpen, bRegistrazIva). They then build a
' semicolon-separated parameter string from the header fields or the focused grid row, and open a
' child form through oMenu.RunChild. After that they set a form flag such as bRitenuteOld,
' bCespitiOld or bIntrastat. Every handler catches exceptions and passes them to GestError, so no
' error escapes the click event.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports system.Security.Cryptography
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__STR
Imports SytaVan.CLE__APP
Imports SytaVan.CLU__STR
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__BASE
Imports SytaVan.CLE__CHIL
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls

Partial Public Class FRMCGPRIN
    Inherits SytaVan.FRM__CHIL

#Region " Dichiarazione Variabili"

#End Region

    ''' <summary>
    ''' Only this handler passes a sixth argument, set to True; the other SelScad callers in this
    ''' partial class pass four or five arguments, with exactly one of them True.
    ''' </summary>
    Public Overridable Sub tlbSelezScadDistRiba_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelezScadDistRiba.ItemClick
        Try
            SelScad(False, False, False, False, False, True)
        Catch ex As Exception
            ' The exception is reported through GestError with this form, the application's error
            ' info and log file, instead of propagating out of the toolbar event.
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbScadBancoposta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbScadBancoposta.ItemClick
        Try
            'SOLO PER BOLETTE DEL BANCO POSTA O CONTO CORRENTE POSTALE
            SelScad(False, True, False, False)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbScadMav_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbScadMav.ItemClick
        Try
            'SOLO PER MAV
            SelScad(False, False, True, False)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbScadPVR_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbScadPVR.ItemClick
        Try
            'SOLO PER PVR
            SelScad(False, False, False, True)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbCompensaAcconti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCompensaAcconti.ItemClick
        Try

            If oClePrin Is Nothing Then Exit Sub
            ' The function needs an IVA registration, a nonzero header account and a nonzero
            ' document total; if any one is missing, the user gets a message and SelScad is never
            ' reached.
            If oClePrin.bRegistrazIva = False Or NTSCInt(Me.edConto.Text) = 0 Or NTSCDec(Me.edTotdoc.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129198734333056640, "Funzione utilizzabile sono con documenti IVA, dopo aver impostato il cliente/fornitore ed il totale documento"))
                Exit Sub
            End If

            SelScad(False, False, False, False, True)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbSeqsuccessiva_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSeqsuccessiva.ItemClick
        Try
            Dim iPos As Integer

            If oClePrin Is Nothing Then Exit Sub
            ' Nothing happens while validation is suppressed or while a registration is being
            ' opened, so rows are not filled during loading.
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub

            ' A focused grid row is required, because its help text is read from that row
            ' afterwards.
            If Me.grvContr.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            ' The current record position is saved here and restored after the row is filled and
            ' the grid columns are re-locked, so the user stays on the same record.
            iPos = dcPrin.Position
            Me.Cursor = Cursors.WaitCursor
            ' The last row of PRINOT is always the one passed, whatever grid row has focus.
            oClePrin.CompilaRigaDaCaucset(True, dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1))
            Me.lbHelp.Text = Me.grvContr.NTSGetCurrentDataRow.Item("xx_helpriga").ToString
            DisableNewRow()
            BloccaColonne()
            dcPrin.Position = iPos
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbRitenute_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRitenute.ItemClick
        Dim strDatreg As String = ""
        Dim strParam As String = ""
        Dim strAnno As String = ""
        Dim iPerc As Integer = 0
        Dim strCodPerc As String = ""
        Dim rwCont As DataRow = Nothing

        Try


            If oClePrin Is Nothing Then
                Exit Sub
            End If

            If Not oClePrin.bNew And Not oClePrin.bOpen Then
                Exit Sub
            End If

            ' The first field tells the child form whether this registration is new ("NUOV;") or
            ' an existing one being edited ("APRI;"); any other mode returned earlier.
            strCodPerc = IIf(oClePrin.bNew, "NUOV;", "APRI;").ToString

            strDatreg = NTSCDate(Me.edDatreg.Text).ToString("dd/MM/yyyy")
            ' When the document date is blank, the registration date is sent in its place, so the
            ' later date field is never empty.
            If Me.edDatdoc.Text.Trim = "" Then
                strAnno = strDatreg
            Else
                strAnno = NTSCDate(Me.edDatdoc.Text).ToString("dd/MM/yyyy")
            End If

            ' If none of the three relevant controls has focus on an IVA registration, focus is
            ' moved here. The control focused now decides which branch below builds the
            ' parameters: the grid only when rows exist and the header account type is neither F
            ' nor C, otherwise the document total.
            If Not Me.edConto.Focused And Not Me.edTotdoc.Focused And Not Me.grContr.Focused And oClePrin.bRegistrazIva Then
                If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 0 Then
                    If oClePrin.strTipoContoCf <> "F" And oClePrin.strTipoContoCf <> "C" Then
                        Me.grContr.Focus()
                    Else
                        Me.edTotdoc.Focus()
                    End If
                Else
                    Me.edTotdoc.Focus()
                End If
            End If

            ' Header branch: the percipient is looked up from the header account, and the partita
            ' fields come from the header editors; a zero account aborts silently.
            If Me.edConto.Focused Or Me.edTotdoc.Focused Then
                If NTSCInt(Me.edConto.Text) = 0 Then Exit Sub
                ' The third argument is true only when bit 512 is set in the company's extended
                ' modules value.
                iPerc = oClePrin.GetCodPercipiente(DittaCorrente, NTSCInt(Me.edConto.Text), (oMenu.ModuliExtDittaDitt(DittaCorrente) And 512) <> 0)
                ' The percipient code is zero-padded to nine digits; for example a new
                ' registration with percipient 42 starts "NUOV;000000042;".
                strParam = strCodPerc & Format(iPerc, "000000000") & ";"
                strParam &= strDatreg & ";"
                ' The registration number is padded to nine digits ("15" becomes "000000015") and
                ' the partita year to four.
                strParam &= Me.edNumreg.Text.PadLeft(9, "0"c) & ";"
                strParam &= Me.edAnnpar.Text.PadLeft(4, "0"c) & ";"
                strParam &= Me.edAlfpar.Text & ";"
                strParam &= NTSCInt(Me.edNumpar.Text).ToString.PadLeft(9, "0"c) & ";"
                strParam &= strAnno & ";"
                ' A blank document series is sent as a single space, so the field is never empty
                ' between its separators.
                strParam &= IIf(Me.edAlfdoc.Text.Trim = "", " ", Me.edAlfdoc.Text).ToString & ";"
                strParam &= NTSCInt(Me.edNumdoc.Text).ToString.PadLeft(9, "0"c) & ";"
            Else
                ' Grid branch: it needs at least one real row (pn_riga > 0), a focused row and a
                ' nonzero pn_conto on that row, and otherwise exits without a message.
                If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then Exit Sub
                If Me.grvContr.FocusedRowHandle < 0 Then Exit Sub

                rwCont = Me.grvContr.NTSGetCurrentDataRow
                If NTSCInt(rwCont.Item("pn_conto")) = 0 Then Exit Sub
                iPerc = oClePrin.GetCodPercipiente(DittaCorrente, NTSCInt(rwCont.Item("pn_conto")), (oMenu.ModuliExtDittaDitt(DittaCorrente) And 512) <> 0)
                strParam = strCodPerc & Format(iPerc, "000000000") & ";"
                strParam &= strDatreg & ";"
                strParam &= Me.edNumreg.Text.PadLeft(9, "0"c) & ";"
                strParam &= rwCont.Item("pn_annpar").ToString.PadLeft(4, "0"c) & ";"
                strParam &= rwCont.Item("pn_alfpar").ToString & ";"
                ' Unlike the header branch, the partita number here is padded straight from the
                ' row value without integer conversion.
                strParam &= rwCont.Item("pn_numpar").ToString.PadLeft(9, "0"c) & ";"
                strParam &= strAnno & ";"
                strParam &= IIf(Me.edAlfdoc.Text.Trim = "", " ", Me.edAlfdoc.Text).ToString & ";"
                strParam &= NTSCInt(Me.edNumdoc.Text).ToString.PadLeft(9, "0"c) & ";"
            End If

            oMenu.RunChild("BSPEGSRI", "CLSPEGSRI", oApp.Tr(Me, 128154846917726602, "Gestione Ritenute"), DittaCorrente, "", "", Nothing, strParam, True, True)

            ' This flag is set once the withholdings child has been launched.
            bRitenuteOld = True

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbCespiti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCespiti.ItemClick
        Dim strParam As String
        Dim curImponib As Decimal = 0
        Dim strDatdoc As String = "", strDatreg As String = "", strAlfdoc As String = ""
        Dim rwCont As DataRow = Nothing

        Try

            If oClePrin Is Nothing Then Exit Sub
            If Not oClePrin.bNew And Not oClePrin.bOpen Then Exit Sub

            ' Fixed-asset data is built from a contropartita row, so at least one real row and a
            ' focused row are required.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128539389992436000, "Inserire almeno una riga nella griglia delle contropartite"))
                Exit Sub
            End If

            If Me.grvContr.FocusedRowHandle < 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128539390309584000, "Posizionarsi su una riga con conto diverso da 0 nella griglia delle contropartite"))
                Exit Sub
            End If

            rwCont = Me.grvContr.NTSGetCurrentDataRow
            ' The taxable amount is taken from the focused row's debit (pn_dare) if nonzero,
            ' otherwise from its credit (pn_avere), otherwise zero; for example dare 0 and avere
            ' 1200.5 give 1200.5.
            If NTSCDec(rwCont.Item("pn_dare")) <> 0 Then
                curImponib = NTSCDec(rwCont.Item("pn_dare"))
            Else
                If NTSCDec(rwCont.Item("pn_avere")) <> 0 Then
                    curImponib = NTSCDec(rwCont.Item("pn_avere"))
                Else
                    curImponib = 0
                End If
            End If


            If Me.edAlfdoc.Text.Trim = "" Then
                strAlfdoc = " "
            Else
                strAlfdoc = Me.edAlfdoc.Text
            End If

            strDatdoc = NTSCDate(Me.edDatdoc.Text).ToString("dd/MM/yyyy")
            strDatreg = NTSCDate(Me.edDatreg.Text).ToString("dd/MM/yyyy")

            'intercetto il conto
            strParam = "NUOV;"
            strParam &= Me.edNumdoc.Text & ";"
            strParam &= strAlfdoc & ";"
            strParam &= strDatdoc & ";"
            ' For a non-IVA registration, the protocol number is sent as "0" and the protocol
            ' series at the end as a space.
            strParam &= IIf(CType(oClePrin, CLECGPRIN).bRegistrazIva = False, "0", Me.edNumpro1.Text).ToString & ";"
            strParam &= strDatreg & ";"
            strParam &= rwCont.Item("pn_annpar").ToString & ";"
            ' The amount is formatted with thousands grouping and two decimals.
            strParam &= Format(curImponib, "#,##0.00") & ";"
            ' The account field is the row's pn_controp for non-IVA registrations and the header
            ' account for IVA ones, followed by a fixed field "1".
            strParam &= IIf((CType(oClePrin, CLECGPRIN).bRegistrazIva = False), rwCont.Item("pn_controp").ToString, Me.edConto.Text).ToString & ";1;"
            ' The total VAT is always sent as a positive value, because its absolute value is
            ' taken.
            strParam &= Format(System.Math.Abs(CType(oClePrin, CLECGPRIN).dTotIva), "#,##0.00") & ";"
            strParam &= IIf(CType(oClePrin, CLECGPRIN).bRegistrazIva = False, " ", Me.edAlfpro1.Text).ToString & ";0;"


            oMenu.RunChild("BSCEANCE", "CLSCEANCE", oApp.Tr(Me, 129040476569653961, "Anagrafica cespiti"), DittaCorrente, "", "", Nothing, strParam, True, True)

            ' This flag is set once the fixed-asset child has been launched.
            bCespitiOld = True

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub 'tlbCespiti_ItemClick

    Public Overridable Sub tlbIntrastat_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbIntrastat.ItemClick
        Dim strParam As String = ""
        Dim strDatreg As String = "", strAlfpar As String = ""
        Dim oMovintra As New CLE__CLDP
        Dim curTotintra As Decimal = 0, curTotintraval As Decimal = 0
        Dim bInverti As Boolean = False


        Try


            If oClePrin Is Nothing Then Exit Sub
            If Not oClePrin.bNew And Not oClePrin.bOpen Then Exit Sub
            ' The checks run in order (causale, IVA registration, header account, register type of
            ' the causale), and each failure shows its own message and stops.
            If NTSCInt(Me.edCausale.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076210046140721, "Indicare la causale contabile prima di passare ai Dati Intrastat"))
                Exit Sub
            End If
            If Not oClePrin.bRegistrazIva Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076210436076992, "E' possibile accedere ai dati Intrastat solo con registrazioni che riguardano FATTURE"))
                Exit Sub
            End If
            If NTSCInt(Me.edConto.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076210717558684, "Indicare il conto del fornitore prima di passare ai Dati Intrastat"))
                Exit Sub
            End If

            ' Only the first row of the causale table is inspected; its register type must be A or
            ' V.
            If oClePrin.dttTabcauc.Rows(0)("tb_tipreg").ToString <> "A" And oClePrin.dttTabcauc.Rows(0)("tb_tipreg").ToString <> "V" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076211703684968, "Causale non di tipo 'Acquisto' o 'Vendita'"))
                Exit Sub
            End If


            strParam = ""

            ' Parameters are built only for a positive document total. Otherwise a message is
            ' shown, strParam stays empty, and the Intrastat child is still opened and bIntrastat
            ' is still set.
            If NTSCDec(Me.edTotdoc.Text) > 0 Then
                If Me.edAlfpar.Text.Trim = "" Then
                    strAlfpar = " "
                Else
                    strAlfpar = Me.edAlfpar.Text
                End If

                strDatreg = NTSCDate(Me.edDatreg.Text).ToString("dd/MM/yyyy")

                curTotintra = NTSCDec(Me.edTotdoc.Text)
                curTotintraval = NTSCDec(Me.edTotdocv.Text)

                ' The sign is inverted for register A with sign A, or for register V or C with
                ' sign D. For example, a total of 1000 on register V with sign D is sent as -1000,
                ' and the foreign-currency total is flipped the same way.
                If (oClePrin.strTregiva1 = "A" And oClePrin.strSegnoContiva1 = "A") Or ((oClePrin.strTregiva1 = "V" Or oClePrin.strTregiva1 = "C") And oClePrin.strSegnoContiva1 = "D") Then
                    bInverti = True
                End If

                If bInverti Then
                    curTotintra = curTotintra * (-1)
                    curTotintraval = curTotintraval * (-1)
                End If

                strParam = "NUOV;"
                strParam &= Me.edConto.Text & ";"
                strParam &= Me.edAnnpar.Text & ";"
                strParam &= strAlfpar & ";"
                strParam &= Me.edNumpar.Text & ";"
                strParam &= strDatreg & ";"
                strParam &= Me.edCausale.Text & ";"
                strParam &= Me.edValuta.Text & ";"
                ' A fixed field "1" follows the exchange rate. Most fields here are sent as raw
                ' editor text, with no padding.
                strParam &= Me.edCambio.Text & ";1;"
                strParam &= curTotintra.ToString & ";"
                strParam &= curTotintraval.ToString & ";"
                strParam &= Me.edDatdoc.Text & ";"
                strParam &= Me.edNumdoc.Text & ";"
                strParam &= Me.edAlfdoc.Text & ";"
                strParam &= Me.edNumpro1.Text & ";"
                strParam &= Me.edAlfpro1.Text & ";"
                strParam &= Me.edNumpro2.Text & ";"
                strParam &= Me.edAlfpro2.Text & ";"
                strParam &= Me.edNumreg.Text & ";"
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128076234115130802, "Il totale documento è negativo (o non è stato indicato): l'inserimento/modifica delle informazioni nell'archivio INTRASTAT dovrà essere eseguita manualmente"))
            End If

            oMenu.RunChild("BSICSDAT", "CLSICSDAT", oApp.Tr(Me, 128154846316214152, "Gestione Movimenti Intrastat"), DittaCorrente, "", "", Nothing, strParam, True, True)

            bIntrastat = True

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub 'tlbIntrastat_ItemClick

    Public Overridable Sub tlbAddIvaInd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAddIvaInd.ItemClick
        Try

            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bRegistrazIva = False Then Exit Sub
            ' The handler only applies when there is non-deductible VAT, at least two real rows
            ' and a focused row.
            If oClePrin.dIvaNoDetr = 0 Then Exit Sub
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length < 2 Then Exit Sub
            If Me.grvContr.FocusedRowHandle < 0 Then Exit Sub

            ' The cell being edited is saved before the focused row is handed to
            ' AddIvaIndedControp.
            Me.grvContr.NTSSalvaCella()
            CType(oClePrin, CLECGPRIN).AddIvaIndedControp(Me.grvContr.NTSGetCurrentDataRow)

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbGiroIvaIndAutom_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGiroIvaIndAutom.ItemClick
        Try

            ' The automatic-transfer flag in oClePrin mirrors the check state of the toolbar item.
            oClePrin.bGiroAutom = CType(Me.tlbGiroIvaIndAutom, BarCheckItem).Checked

            ' Every branch leaves the manual add button disabled. When automatic transfer is off
            ' and bProponiIvaInded is set, GctlSetVisEnab is used instead of only clearing
            ' Enabled.
            If oClePrin.bGiroAutom = False Then
                If oClePrin.bProponiIvaInded Then
                    GctlSetVisEnab(Me.tlbAddIvaInd, False)
                Else
                    Me.tlbAddIvaInd.Enabled = False
                End If
            Else
                Me.tlbAddIvaInd.Enabled = False
            End If


        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbCalcolaSaldo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCalcolaSaldo.ItemClick
        Try

            ' The balance is computed only for a focused row with a nonzero account, and the
            ' result is shown in edSaldo.
            If grvContr.FocusedRowHandle < 0 Then Exit Sub
            If NTSCInt(Me.grvContr.GetRowCellValue(Me.grvContr.FocusedRowHandle, Me.pn_conto)) = 0 Then Exit Sub
            Me.edSaldo.Text = CType(oClePrin, CLECGPRIN).CalcolaSaldoAttuale(NTSCInt(Me.grvContr.GetRowCellValue(Me.grvContr.FocusedRowHandle, Me.pn_conto))).ToString

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbChiudiRegSaldo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbChiudiRegSaldo.ItemClick
        Try
            ' The click is forwarded to the close-with-balance handler, passing that item as
            ' sender and Nothing as event arguments.
            Me.tlbChiudiSaldo_ItemClick(Me.tlbChiudiSaldo, Nothing)
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class 'FRMCGPRIN
