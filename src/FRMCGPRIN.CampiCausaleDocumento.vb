' Drives the registration header of a form for causal code, document series and document number,
' checking each value through oClePrin and then resetting or filling the fields that depend on it.
' When a cause is accepted, the header is reinitialised: document and partita fields are cleared,
' the default customer/supplier account is looked up in ANAGRA, and the VAT section is shown or
' hidden from the two VAT register types. oClePrin.bNonValidare is raised around programmatic
' field changes so the Validated handlers return early, and all three Validated handlers also
' return while oClePrin.bInApri is set. Series and number edits are copied into the protocol
' fields, and into the partita fields while no body rows or due dates exist.
Partial Public Class FRMCGPRIN
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Runs when the cause field is left after editing. It returns without change when the cause is
    ''' unchanged, or when an open registration already has body rows numbered above zero or any VAT
    ''' rows. Otherwise oClePrin checks the cause, and on success the whole header is rebuilt for
    ''' it.
    ''' </summary>
    Public Overridable Sub edCausale_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCausale.Validated
        Dim bOldNonValidare As Boolean = False
        Dim dttMastripi As New DataTable
        Dim strMsg As String = ""
        ' Holds the control that had focus before the tab order is rebuilt, so focus can be put
        ' back afterwards.
        Dim ctrlFocused As System.Windows.Forms.Control = Nothing

        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            '
            If CLN__STD.NTSCInt(edCausale.Text) = 0 Then
                edCausale.Focus()
                Exit Sub
            ElseIf CLN__STD.NTSCInt(edCausale.Text) <> 0 And CLN__STD.NTSCInt(edNumreg.Text) = 0 Then
                If oClePrin.bNew Then oClePrin.AnnullaTabregb()
                edCausale.Enabled = True
                oClePrin.bNonValidare = True
                oClePrin.Ripristina()
                oClePrin.bNonValidare = False
                SetStato(0)
                Exit Sub
            End If
            ' Comparing with OldEditValue skips the costly rebuild when the user left the field
            ' without changing it.
            If edCausale.Text = CLN__STD.NTSCStr(edCausale.OldEditValue) Then Exit Sub
            If oClePrin.bOpen And dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length + dsPrin.Tables("MOVIVA").Rows.Count > 0 Then Exit Sub

            ' On rejection the previous cause is put back. On acceptance strMsg carries the cause
            ' description shown in lbCausale.
            If Not oClePrin.edCausale_Validated(CLN__STD.NTSCInt(edCausale.Text), strMsg) Then
                edCausale.Text = CLN__STD.NTSCStr(edCausale.OldEditValue)
                edCausale.Focus()
            Else
                lbCausale.Text = strMsg

                ' Raised while the header fields are overwritten below and lowered again before
                ' the panels are shown.
                oClePrin.bNonValidare = True

                edNumdoc.Text = "0"
                edAlfdoc.Text = " "
                ' And binds tighter than Or, so this reads ((T1 is V or C) and T2 blank) or (T1 is
                ' A and T2 is V or C). For example T1="A", T2="C" is true, while T1="V", T2="A" is
                ' false. Only in these cases does the cause supply a default document series.
                If (oClePrin.strTregiva1 = "V" Or oClePrin.strTregiva1 = "C") And oClePrin.strTregiva2 = " " Or (oClePrin.strTregiva1 = "A" And (oClePrin.strTregiva2 = "V" Or oClePrin.strTregiva2 = "C")) Then
                    ' bNonValidare is lowered only while the series is assigned, then restored to
                    ' the saved value, which is True at this point.
                    bOldNonValidare = oClePrin.bNonValidare
                    oClePrin.bNonValidare = False
                    edAlfdoc.Text = CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0).Item("tb_seriedocem"))
                    oClePrin.bNonValidare = bOldNonValidare
                End If
                edDatdoc.Text = ""
                ' lContoCF is the cause's default account; zero means none, and the account,
                ' payment and bank fields are cleared instead.
                edConto.Text = oClePrin.lContoCF.ToString
                If CLN__STD.NTSCInt(edConto.Text) <> 0 Then
                    oMenu.ValCodiceDb(edConto.Text, DittaCorrente, "ANAGRA", "N", "", dttMastripi, "", "", "")
                    If dttMastripi.Rows.Count > 0 Then
                        ' Accounts whose an_tipo is not "S" get a full label with both
                        ' descriptions, address, postcode, city, province, VAT number and tax
                        ' code. Type "S" shows only the first description.
                        If dttMastripi.Rows(0).Item("an_tipo").ToString <> "S" Then
                            lbConto.Text = dttMastripi.Rows(0).Item("an_descr1").ToString & " " & dttMastripi.Rows(0).Item("an_descr2").ToString & " - " & dttMastripi.Rows(0).Item("an_indir").ToString & _
                                " - " & dttMastripi.Rows(0).Item("an_cap").ToString & " " & dttMastripi.Rows(0).Item("an_citta").ToString & " " & dttMastripi.Rows(0).Item("an_prov").ToString & " - " & dttMastripi.Rows(0).Item("an_pariva").ToString & " - " & dttMastripi.Rows(0).Item("an_codfis").ToString
                        Else
                            lbConto.Text = dttMastripi.Rows(0).Item("an_descr1").ToString
                        End If
                        edCodpaga.Text = dttMastripi.Rows(0).Item("an_codpag").ToString
                        edCodbanc.Text = dttMastripi.Rows(0).Item("an_codbanc").ToString
                    End If
                    ' Emptied so the same table can be reused; the Finally block clears it again
                    ' on every exit.
                    dttMastripi.Clear()
                Else
                    lbConto.Text = ""
                    lbCodpaga.Text = ""
                    edCodpaga.Text = "0"
                    edCodbanc.Text = "0"
                    lbCodbanc.Text = ""
                End If
                edAlfpar.Text = " "
                edNumpar.Text = "0"
                ' Same register condition as above: the partita series and number follow the
                ' document ones, which were just reset to blank and 0.
                If (oClePrin.strTregiva1 = "V" Or oClePrin.strTregiva1 = "C") And oClePrin.strTregiva2 = " " Or (oClePrin.strTregiva1 = "A" And (oClePrin.strTregiva2 = "V" Or oClePrin.strTregiva2 = "C")) Then
                    edAlfpar.Text = edAlfdoc.Text
                    edNumpar.Text = edNumdoc.Text
                End If
                edCodCcos.Text = "0"
                ' The partita year defaults to the year of the registration date and is passed to
                ' oClePrin immediately.
                edAnnpar.Text = CLN__STD.NTSCDate(edDatreg.Text).Year.ToString
                oClePrin.edAnnpar_Validated(CLN__STD.NTSCInt(edAnnpar.Text))
                lbDesatti.Text = ""
                edTotdoc.Text = "0"
                edTotdocv.Text = "0"

                oClePrin.bNonValidare = False

                pnCorpo.Visible = True
                pnPiede.Visible = True

                If oClePrin.bRegistrazIva Then
                    ' A definitive liquidation date later than the registration date needs a
                    ' password, compared without regard to case. A wrong password resets the cause
                    ' to 0 and refocuses it, but the rest of this setup still runs.
                    If CLN__STD.NTSCDate(oClePrin.strDtLiquidef) > CLN__STD.NTSCDate(edDatreg.Text) Then
                        If oApp.InputBoxNew(oApp.Tr(Me, 128267313723292000, "Esiste una liquidazione IVA successiva passata su F24" & vbCrLf & _
                                          "Digitare Password per forzare l'inserimento: "), "", True).ToUpper _
                                        <> oClePrin.strPassw.ToUpper Then
                            oApp.MsgBoxErr(oApp.Tr(Me, 128744393552600000, "Password non corretta"))
                            edCausale.Text = "0"
                            edCausale.Focus()
                        End If
                    End If
                    ' The same password check applies when the registration date falls on or
                    ' before either last-liquidation date stored in the first company row.
                    If CLN__STD.NTSCDate(edDatreg.Text) <= CLN__STD.NTSCDate(dttDitta.Rows(0).Item("tb_dtulliq")) Or _
                       CLN__STD.NTSCDate(edDatreg.Text) <= CLN__STD.NTSCDate(dttDitta.Rows(0).Item("tb_dtulliqtri")) Then
                        If oApp.InputBoxNew(oApp.Tr(Me, 128267313943732000, "Esiste una liquidazione IVA successiva stampata in definitivo" & vbCrLf & _
                                          "Digitare Password per forzare l'inserimento: "), "", True).ToUpper <> oClePrin.strPassw.ToUpper Then
                            oApp.MsgBoxErr(oApp.Tr(Me, 128267314006042000, "Password non corretta"))
                            edCausale.Text = "0"
                            edCausale.Focus()
                        End If
                    End If

                    pnIVA.Visible = True
                    fmIVA.Enabled = True
                    If oClePrin.bModDII Then cmdDich.Visible = True
                    ' The document number and date labels are bold in VAT mode and regular
                    ' otherwise, marking them as relevant to VAT.
                    lbNumdoc.Font = New Drawing.Font(lbNumdoc.Font, FontStyle.Bold)
                    lbDatdoc.Font = New Drawing.Font(lbDatdoc.Font, FontStyle.Bold)
                    ' Each register letter maps to a translated label; any other letter, including
                    ' blank, leaves the label empty.
                    Select Case oClePrin.strTregiva1
                        Case "V" : lbRegiva1.Text = oApp.Tr(Me, 129110701079931560, "Vendite")
                        Case "A" : lbRegiva1.Text = oApp.Tr(Me, 129110701124621920, "Acquisti")
                        Case "C" : lbRegiva1.Text = oApp.Tr(Me, 129110701146810840, "Corrisp.")
                        Case "S" : lbRegiva1.Text = oApp.Tr(Me, 129110701165874560, "Sosp.Vendite")
                        Case "T" : lbRegiva1.Text = oApp.Tr(Me, 129110701184156980, "Sosp.Acq.")
                        Case Else
                            lbRegiva1.Text = ""
                    End Select
                    Select Case oClePrin.strTregiva2
                        Case "V" : lbRegiva2.Text = oApp.Tr(Me, 129110701205252080, "Vendite")
                        Case "A" : lbRegiva2.Text = oApp.Tr(Me, 129110701223221980, "Acquisti")
                        Case "C" : lbRegiva2.Text = oApp.Tr(Me, 129110701241816920, "Corrisp.")
                        Case "S" : lbRegiva2.Text = oApp.Tr(Me, 129110701258536740, "Sosp.Vendite")
                        Case "T" : lbRegiva2.Text = oApp.Tr(Me, 129110701275256560, "Sosp.Acq.")
                        Case Else
                            lbRegiva2.Text = ""
                    End Select

                    ' A blank register type hides that register's whole row of label, register and
                    ' protocol controls; register 2 below follows the same rule.
                    If oClePrin.strTregiva1.Trim = "" Then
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

                    ' Removes the " (x)" suffix appended at the end of the VAT branch before a new
                    ' one is added. Four characters are cut, so "Cliente (D)" becomes "Cliente",
                    ' which matches a one-character sign.
                    If lbClifornlabel.Text.Substring(lbClifornlabel.Text.Length - 1) = ")" Then
                        lbClifornlabel.Text = lbClifornlabel.Text.Substring(0, lbClifornlabel.Text.Length - 4)
                    End If

                    ' When the protocol number is not mandatory ("N"), the protocol fields of
                    ' register 1 are locked.
                    If oClePrin.strObbnpro = "N" Then
                        edNumpro1.Enabled = False
                        edAlfpro1.Enabled = False
                    End If

                    ' If the field already holds the cause's register number, edRegiva1_Validated
                    ' is called directly so its logic still runs for that value; otherwise only
                    ' the text is assigned.
                    If edRegiva1.Text = oClePrin.nRegiva1.ToString Then
                        edRegiva1_Validated(edRegiva1, Nothing)
                    Else
                        edRegiva1.Text = oClePrin.nRegiva1.ToString
                    End If
                    edAlfpro1.Text = oClePrin.strAlfpro1.ToString
                    edNumpro1.Text = oClePrin.nNumpro1.ToString

                    If edRegiva2.Text = oClePrin.nRegiva2.ToString Then
                        edRegiva2_Validated(edRegiva2, Nothing)
                    Else
                        edRegiva2.Text = oClePrin.nRegiva2.ToString
                    End If
                    edAlfpro2.Text = oClePrin.strAlfpro2.ToString
                    edNumpro2.Text = oClePrin.nNumpro2.ToString
                    lbClifornlabel.Text &= " (" & oClePrin.strSegnoContoCf & ")"

                    SetColumnIva()

                Else
                    ' Non-VAT causes hide the VAT panel and reset both registers and protocols to
                    ' 0 and a blank series.
                    pnIVA.Visible = False
                    fmIVA.Enabled = False
                    cmdDich.Visible = False
                    lbNumdoc.Font = New Drawing.Font(lbNumdoc.Font, FontStyle.Regular)
                    lbDatdoc.Font = New Drawing.Font(lbDatdoc.Font, FontStyle.Regular)
                    lbRegiva1.Text = ""
                    edRegiva1.Text = "0"
                    edNumpro1.Text = "0"
                    edAlfpro1.Text = " "
                    lbRegiva2.Text = ""
                    edRegiva2.Text = "0"
                    edNumpro2.Text = "0"
                    edAlfpro2.Text = " "
                End If

                ' A cause whose tb_tipmov is "E" never uses the automatic double VAT posting; any
                ' other cause takes the default bAutoDoubleIvaSTD.
                If oClePrin.dttTabcauc.Rows(0).Item("tb_tipmov").ToString = "E" Then
                    oClePrin.bAutoDoubleIva = False
                Else
                    oClePrin.bAutoDoubleIva = oClePrin.bAutoDoubleIvaSTD
                End If
                ' Without automatic double VAT, the menu items for manual debit/credit, account
                ' and reverse charge become visible.
                If Not oClePrin.bAutoDoubleIva Then
                    MI_DARAVE.Visible = True
                    MI_CONTO.Visible = True
                    xx_revcharge.Visible = True
                End If
                'per il momento nascondiamo i pulsanti relativi a IVA e le contropartite
                If oClePrin.bGestPVR And oClePrin.dttTabcauc.Rows(0).Item("tb_tipreg").ToString = "A" Then
                    Call GctlSetVisEnab(tlbPVR, False)
                End If

                ' Taken before NTSCorreggiTabIndex so the focus can be re-applied after the tab
                ' order changes.
                ctrlFocused = NTSFindControlFocused(Me)

                'SI RIMETTE QUI PER USCIRE DA SELECT FORM
                NTSCorreggiTabIndex(Me)

                If Not ctrlFocused Is Nothing Then
                    ' If focus was still on the cause, it moves to the next control in tab order;
                    ' any other control gets focus back.
                    If ctrlFocused.Name = "edCausale" Then
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                    Else
                        ctrlFocused.Focus()
                    End If
                End If

                ' Runs the record-restore toolbar handler once the header has been rebuilt for the
                ' accepted cause.
                tlbRecordRipristinaContr_ItemClick(Me, Nothing)
            End If

            ' Reached both after an accepted and after a rejected cause, so grid visibility is
            ' refreshed in either case.
            VisHideGrid()
        Catch ex As Exception
            strMsg = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            dttMastripi.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the document series field is left: the series is length-checked, forced to upper
    ''' case, checked by oClePrin, then copied into the protocol and partita fields where they
    ''' follow it.
    ''' </summary>
    Public Overridable Sub edAlfdoc_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAlfdoc.Validated
        Dim nColD As Integer = 0
        Dim strMsg As String = ""
        Try
            'PER LIMITE LUNGHEZZA
            strMsg = CLN__STD.TestSerieMaxLen(edAlfdoc.Text, False)
            If strMsg <> edAlfdoc.Text Then edAlfdoc.Text = strMsg
            If oClePrin Is Nothing Then Exit Sub
            ' Series logic applies only to a new record or an open one.
            If Not oClePrin.bNew And Not oClePrin.bOpen Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub

            ' bChange is cleared before the text is forced to upper case, then passed on to
            ' oClePrin with the corrected value.
            If edAlfdoc.Text <> edAlfdoc.Text.ToUpper Then
                bChange = False
                edAlfdoc.Text = edAlfdoc.Text.ToUpper
            End If

            oClePrin.edAlfdoc_Validated(edAlfdoc.Text, bChange, nColD)

            If oClePrin.bRegistrazIva Then
                ' A protocol link type of 1 makes a register's protocol series and number copy the
                ' document series and number; the two registers are checked separately.
                If oClePrin.dTiporelProtNum = 1 Then
                    edAlfpro1.Text = edAlfdoc.Text
                    edNumpro1.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
                End If
                If oClePrin.dTiporelProtNum2 = 1 Then
                    edAlfpro2.Text = edAlfdoc.Text
                    edNumpro2.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
                End If
            End If

            ' The partita series follows the document series only while there are no body rows
            ' above zero and no due dates. Once postings exist, the partita is kept as entered.
            If edAlfdoc.Text <> edAlfpar.Text And dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 And dsPrin.Tables("SCADEN").Rows.Count = 0 Then edAlfpar.Text = edAlfdoc.Text : oClePrin.edAlfapar_Validated(edAlfpar.Text)

            ' Group descriptions are rebuilt only when the series really differs from its value on
            ' entry.
            If edAlfdoc.Text <> CLN__STD.NTSCStr(edAlfdoc.OldEditValue) Then
                CorreggiDescrGr()
            End If
        Catch ex As Exception
            strMsg = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub


    ''' <summary>
    ''' Runs when the document number field is left. It mirrors the series handler: a
    ''' mandatory-number check, a check through oClePrin, then copies into the protocol and partita
    ''' fields.
    ''' </summary>
    Public Overridable Sub edNumdoc_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumdoc.Validated
        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' When the cause requires a document number ("S"), zero is refused with a message and
            ' the handler exits before oClePrin sees the value.
            If oClePrin.strObbndoc = "S" And CLN__STD.NTSCInt(edNumdoc.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127984801489062500, "Numero documento obbligatorio"))
                edNumdoc.Text = "0"
                Exit Sub
            End If


            oClePrin.edNumdoc_Validated(CLN__STD.NTSCInt(edNumdoc.Text), bChange)

            If oClePrin.bRegistrazIva Then
                ' As with the series, a protocol link type of 1 copies the document series and
                ' number into that register's protocol.
                If oClePrin.dTiporelProtNum = 1 Then
                    edAlfpro1.Text = edAlfdoc.Text
                    edNumpro1.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
                End If
                If oClePrin.dTiporelProtNum2 = 1 Then
                    edAlfpro2.Text = edAlfdoc.Text
                    edNumpro2.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
                End If
            End If


            ' Example: document 125, partita 0, no body rows above zero and no due dates; the
            ' partita number becomes 125 and edNumpar_Validated(125) runs. With any posting
            ' present, the partita number is left unchanged.
            If CLN__STD.NTSCInt(edNumdoc.Text) <> CLN__STD.NTSCInt(edNumpar.Text) And dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 And dsPrin.Tables("SCADEN").Rows.Count = 0 Then edNumpar.Text = edNumdoc.Text : oClePrin.edNumpar_Validated(CLN__STD.NTSCInt(edNumpar.Text))

            ' Group descriptions are rebuilt only for a real change against the value held on
            ' entry.
            If edNumdoc.Text <> CLN__STD.NTSCStr(edNumdoc.OldEditValue) Then
                CorreggiDescrGr()
            End If
            VisHideGrid()
        Catch ex As Exception
            Dim strMsg As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the document number as it stands when the field gains focus, in lNumdocEnter, so
    ''' later code can compare against it.
    ''' </summary>
    Public Overridable Sub edNumdoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumdoc.Enter
        Try

            lNumdocEnter = CLN__STD.NTSCInt(edNumdoc.Text)

        Catch ex As Exception
            Dim strMsg As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

End Class
