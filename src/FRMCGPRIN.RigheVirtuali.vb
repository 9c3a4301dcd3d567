Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''    Metodi Pubblici

    'Metodo per bloccare le colonne
    Public Overridable Sub BloccaColonne()
        Dim sSegno As String = "0"
        Try
            If dsPrin.Tables.Count = 0 Then Exit Sub
            ' The virtual customer/supplier row has pn_riga -10 and is not counted here.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then
                'se non c'è ancora nessuna riga non eseguire il codice
                Exit Sub
            End If
            If grvContr.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            'Proteggo per conto tabelle proBbligatorie che NON sono state utilizzate nella riga
            With grvContr.NTSGetCurrentDataRow()

                If .Item("xx_propobb").ToString = "O" And CLN__STD.NTSCInt(.Item("pn_conto")) <> 0 Then
                    pn_conto.Enabled = False
                Else
                    GctlSetVisEnab(pn_conto, False)
                End If

                If CLN__STD.NTSCInt(pn_csriga) <> 0 Then
                    pn_movincp.Enabled = False
                    pn_movcron.Enabled = False
                Else
                    If oClePrin.bProfessionista Then
                        GctlSetVisEnab(pn_movincp, False)
                        GctlSetVisEnab(pn_movcron, False)
                    Else
                        pn_movincp.Enabled = False
                        pn_movcron.Enabled = False
                    End If

                End If


                sSegno = "0"
                ' xx_cksegno takes precedence, and xx_daraved is used only when xx_cksegno is "0".
                If .Item("xx_cksegno").ToString() <> "0" Then
                    sSegno = .Item("xx_cksegno").ToString()
                Else
                    sSegno = .Item("xx_daraved").ToString()
                End If
                ' These lines normalise the sign. "E" means debit only ("1"), "B" means credit
                ' only ("2"), and "A", "D" or blank mean both sides ("0"). For example, xx_cksegno
                ' "0" with xx_daraved "B" gives "2". Any other value matches no Case, so the
                ' columns keep the state left by the previous row.
                If sSegno = "E" Then sSegno = "1"
                If sSegno = "B" Then sSegno = "2"
                If sSegno = "A" Or sSegno = "D" Or sSegno.Trim = "" Then sSegno = "0"

                Select Case sSegno
                    Case "0"
                        pn_dare.Enabled = True
                        pn_dareval.Enabled = True
                        pn_avere.Enabled = True
                        pn_avereval.Enabled = True
                        pn_darave.Enabled = True
                        xx_importoda.Enabled = True
                        xx_impvalda.Enabled = True
                    Case "1"
                        pn_dare.Enabled = True
                        pn_dareval.Enabled = True
                        pn_avere.Enabled = False
                        pn_avereval.Enabled = False
                        pn_darave.Enabled = False
                        ' The side flag is forced to match the only editable side.
                        If .Item("pn_darave").ToString <> "D" Then .Item("pn_darave") = "D"
                    Case "2"
                        pn_dare.Enabled = False
                        pn_dareval.Enabled = False
                        pn_avere.Enabled = True
                        pn_avereval.Enabled = True
                        pn_darave.Enabled = False
                        If .Item("pn_darave").ToString <> "A" Then .Item("pn_darave") = "A"
                End Select

                'Se il record corrente ha completameneto disabilitato il calcolo proBacediamo con BLOCCO di tutto.
                If .Item("xx_impnonm").ToString = "S" Then
                    ' This overrides the sign switch above and also locks the currency,
                    ' exchange-rate and currency-amount columns.
                    pn_dare.Enabled = False
                    pn_avere.Enabled = False

                    xx_importoda.Enabled = False
                    pn_darave.Enabled = False
                    pn_dareval.Enabled = False
                    pn_avereval.Enabled = False

                    pn_codvalu.Enabled = False
                    pn_cambio.Enabled = False
                    xx_impvalda.Enabled = False
                End If

            End With


        Catch ex As Exception
            ' Errors are logged and swallowed, so the columns may be left only partly updated.
            Dim sErrorDescr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    'Metodo per gestire l'AllowInsert della Griglia
    Public Overridable Sub DisableNewRow()
        Dim nRow As Integer = 0
        Dim dr As DataRow = Nothing
        Dim bUltimoMovimentoCiva As Boolean = False


        Try
            ' Sequential checks apply only when bSeqObbl is set and there are at least two real
            ' rows, or one real row in a VAT registration.
            If oClePrin.bSeqObbl And ((dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 1) _
                Or (dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 1 And oClePrin.bRegistrazIva)) Then

                ' When insertion is already closed and the focused row has no account, focus goes
                ' back to handle 0 and nothing is recomputed.
                If Not grvContr.NTSAllowInsert And CLN__STD.NTSCInt(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, pn_conto)) = 0 Then
                    ' Se il prossimo movimento non deve essere inserito verifico se è una cosa voluta dall'utente
                    ' nel caso di una riga cancellata rappresentata dal blocco cual segue lo faccio tornare sulla riga
                    ' prcedente per permettere l'inserimento sulla stessa
                    grvContr.FocusedRowHandle = 0
                    Exit Sub
                End If
                dr = grvContr.NTSGetCurrentDataRow()
                'AGGIUNTA RIGA 28-02-2014 PER MODULO IVA A MANO

                If CLN__STD.NTSCInt(dr.Item("pn_csriga")) = -1 Then
                    If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length < 2 Then
                        grvContr.NTSAllowInsert = True
                    End If
                End If

                If CLN__STD.NTSCInt(dr.Item("pn_csriga")) > 0 Then
                    ' nRow stops on the CAUCSET row matching this row's causal line, so nRow + 1
                    ' is the next causal step.
                    For nRow = 0 To oClePrin.MAXARRAYITEM
                        If CLN__STD.NTSCInt(dsPrin.Tables("CAUCSET").Rows.Item(nRow).Item("cs_riga")) = CLN__STD.NTSCInt(dr.Item("pn_csriga")) Then
                            Exit For
                        End If
                    Next
                    'se deletedrowd è l'ultima riga
                    If dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1).RowState = DataRowState.Deleted Then
                        ' A row marked Deleted stays in Rows until AcceptChanges and its values
                        ' can no longer be read, so when the last row is Deleted the one before it
                        ' is compared instead. bUltimoMovimentoCiva ends up True only when the
                        ' focused row is the last live row.
                        If CLN__STD.NTSCInt(dr.Item("pn_riga")) = CLN__STD.NTSCInt(dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 2).Item("pn_riga")) Then
                            bUltimoMovimentoCiva = True
                        End If
                    Else
                        If CLN__STD.NTSCInt(dr.Item("pn_riga")) = CLN__STD.NTSCInt(dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1).Item("pn_riga")) Then
                            bUltimoMovimentoCiva = True
                        End If
                    End If
                    ''''''''''''''''''''''''''''''''''''''''''''''
                    Select Case dr.Item("xx_tipoop").ToString()
                        Case "0"    'Non ha quadratura e non si tiene l'importo
                            ' cs_riga 0 on the next CAUCSET row means this is the final causal
                            ' step. If it is not the final step and the row is not last,
                            ' NTSAllowInsert keeps its previous value.
                            If CLN__STD.NTSCInt(dsPrin.Tables("CAUCSET").Rows.Item(nRow + 1).Item("cs_riga")) = 0 Then
                                grvContr.NTSAllowInsert = False
                            ElseIf bUltimoMovimentoCiva Then
                                grvContr.NTSAllowInsert = True
                            End If
                        Case "2"    'Importo ha quadratura
                            ' edDiff is read right after this call, so the call must stay in front
                            ' of the test.
                            TotDarave(False)
                            ' Insertion is closed only when the entry balances and the causal has
                            ' no further step. With edDiff at 15,00 on the last row, insertion
                            ' reopens.
                            If CLN__STD.NTSCDec(edDiff.Text) = 0 And CLN__STD.NTSCInt(dsPrin.Tables("CAUCSET").Rows.Item(nRow + 1).Item("cs_riga")) = 0 Then
                                grvContr.NTSAllowInsert = False
                            ElseIf bUltimoMovimentoCiva Then
                                grvContr.NTSAllowInsert = True
                            End If
                        Case "3"    'Iva ha quadratura    (28-02-2014)
                            ' When there are steps left, the balance is not checked; only the last
                            ' row reopens insertion.
                            If CLN__STD.NTSCInt(dsPrin.Tables("CAUCSET").Rows.Item(nRow + 1).Item("cs_riga")) = 0 Then
                                TotDarave(False)
                                If CLN__STD.NTSCDec(edDiff.Text) = 0 Then
                                    grvContr.NTSAllowInsert = False
                                ElseIf bUltimoMovimentoCiva Then
                                    grvContr.NTSAllowInsert = True
                                End If
                            ElseIf bUltimoMovimentoCiva Then
                                grvContr.NTSAllowInsert = True
                            End If
                        Case Else
                            ' Unknown operation types always allow new rows.
                            grvContr.NTSAllowInsert = True
                    End Select
                    ''''''''''''''''''''''''''''''''''''''''''''''

                Else
                    grvContr.NTSAllowInsert = True
                End If
            Else
                ' Outside sequential mode, a new row is allowed only once the current row has an
                ' account, or when there is no current row.
                If grvContr.NTSGetCurrentDataRow() IsNot Nothing AndAlso CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!pn_conto) = 0 Then
                    grvContr.NTSAllowInsert = False
                Else
                    grvContr.NTSAllowInsert = True
                End If
            End If

        Catch ex As Exception
            Dim sErrorDescr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub AggiungiRigheIvaGriControp()
        Try
            ' The split-payment method places its rows after the rows that already have a negative
            ' pn_csriga, so the order of these calls decides where the rows appear.
            AggiungiRigaIvaInded()
            AggiungiRigaVirtualeIvaSplitPayment()
            AggiungiRigaVirtualeCliForn()
            AggiungiRigaVirtualeIva()

        Catch ex As Exception
            Dim sErrorDescr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    'Metodo per aggiungere righe virtuali cliFenti nella griglia delle Contropartite
    Public Overridable Sub AggiungiRigaVirtualeCliForn()
        Dim rowVirtualeNew() As DataRow = Nothing
        Dim dttCliFornVirtuale As New DataTable
        Dim bAllValidante As Boolean = False
        'Rende non modificabili le informazioni della riga numero "-10" poichè la riga è virtuale
        'Imposto variabile che mi indica che non si devono validare i dati immessi dall'utente
        Try
            If oClePrin Is Nothing Then Exit Sub
            ' The method sets bNonValidare itself around its insert, so any call made while the
            ' flag is set returns at once.
            If oClePrin.bNonValidare Then Exit Sub

            If bInFormClosing Then
                Exit Sub
            End If

            If dsPrin.Tables.Count = 0 Then Exit Sub
            If Not oClePrin.bRegistrazIva Then Exit Sub    'E' stato deciso di visualizzare questa riga solo per le registrazioni di prima nota

            If Not oClePrin.bIvaVisContoeIvaInContr Then Exit Sub '19-02-2014

            'Distruggo riga virtuale dalla tabella della griglia delle contropartite
            rowVirtualeNew = dsPrin.Tables("PRINOT").Select("pn_riga = -10")
            ' Any previous -10 row is removed so that repeated calls leave only one.
            If rowVirtualeNew.Length > 0 Then
                rowVirtualeNew(0).Delete()
            End If


            'Assegno struttura di dati dalla tabella delle contropartite alla tabella in cui ho copiato tale struttura
            dttCliFornVirtuale = dsPrin.Tables("PRINOT").Clone()

            ' CompilaPrimaRigaPrinot must leave a row at index 0 of the clone. The clone has the
            ' same schema as PRINOT, so every column copies across.
            oClePrin.CompilaPrimaRigaPrinot(dttCliFornVirtuale)
            'Assegno valore per l'intestazione di colonna del clienteFornitore
            If Not lbConto.Text.Contains(vbCrLf) Then
                dttCliFornVirtuale.Rows(0).Item("xx_conto") = lbConto.Text
            Else
                ' Only the label text before the first line break is kept. "line one" + vbCrLf +
                ' "line two" gives "line one".
                dttCliFornVirtuale.Rows(0).Item("xx_conto") = lbConto.Text.Substring(0, lbConto.Text.IndexOf(vbCrLf))
            End If
            'ATTENZIONE AL NUMERO DI RIGA DA METTERE SE DOVESSI CAMBIARE QUELLO ESISTENTE DEVI ASSEGNARLO IN BOUND AL CAMBIO DI CONTO !!!!!!
            dttCliFornVirtuale.Rows.Item(0).Item("pn_riga") = -10
            ' -10 is the key that the Select above uses to find this row again, and it keeps the
            ' row out of every "pn_riga > 0" count.
            dttCliFornVirtuale.Rows.Item(0).Item("pn_csriga") = -10
            dttCliFornVirtuale.Rows.Item(0).Item("pn_descr") = "RIGA VIRTUALE NON MODIFICABILE"

            bAllValidante = oClePrin.bNonValidare
            oClePrin.bNonValidare = True
            ' Index 0 puts the virtual row first in the grid.
            dsPrin.Tables("PRINOT").Rows.InsertAt(dsPrin.Tables("PRINOT").NewRow, 0) 'INDEX=0
            For Each col As DataColumn In dttCliFornVirtuale.Columns
                dsPrin.Tables("PRINOT").Rows.Item(0).Item(col.ColumnName) = dttCliFornVirtuale.Rows(0).Item(col.ColumnName)
            Next
            ' This commits the virtual row as unchanged and completes the earlier delete. It also
            ' accepts every other pending change in PRINOT.
            dsPrin.Tables("PRINOT").AcceptChanges()

            oClePrin.bNonValidare = bAllValidante
            'Svuoto il DataTable
            dttCliFornVirtuale.Clear()
        Catch ex As Exception
            Dim sErrorDescr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub AggiungiRigaVirtualeIvaSplitPayment()
        Dim rowVirtualeNew() As DataRow = Nothing
        Dim dttCliFornVirtuale As New DataTable
        Dim bAllValidante As Boolean = False
        'Rende non modificabili le informazioni della riga numero "-10" poichè la riga è virtuale
        'Imposto variabile che mi indica che non si devono validare i dati immessi dall'utente
        Dim nRow As Integer = 0
        Dim nRowCSIva As Integer = 0
        Dim dImponibileTot As Decimal = 0
        Dim StrMess As String = ""
        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub

            If bInFormClosing Then
                Exit Sub
            End If

            If dsPrin.Tables.Count = 0 Then Exit Sub
            If Not oClePrin.bRegistrazIva Then Exit Sub    'E' stato deciso di visualizzare questa riga solo per le registrazioni di prima nota

            ' Split-payment rows are built only for causals whose tb_tipmov is "P". dttTabcauc
            ' must have at least one row.
            If Not CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0).Item("tb_tipmov")) = "P" Then Exit Sub


            'Distruggo riga virtuale dalla tabella della griglia delle contropartite
            rowVirtualeNew = dsPrin.Tables("PRINOT").Select("pn_csriga = -2")
            For nRow = rowVirtualeNew.Length - 1 To 0 Step -1
                rowVirtualeNew(nRow).Delete()
            Next

            ' Committing the removal here keeps the indexes used by InsertAt below in step with
            ' the live rows.
            dsPrin.Tables("PRINOT").AcceptChanges()

            If dsPrin.Tables("MOVIVA").Select("mi_importo <> 0").Length = 0 Then Exit Sub

            For Each drImp As DataRow In dsPrin.Tables("MOVIVA").Select("mi_importo <> 0")
                dImponibileTot += CLN__STD.NTSCDec(drImp.Item("mi_importo"))
            Next
            ' Amounts that cancel out, such as 100 and -100, add no rows.
            If dImponibileTot = 0 Then Exit Sub
            'IMPONIBILI SOMMATI==LE VERIFICHE SI FANNO PER LE RIGHE VIRTUALI CLI FERN E PER L'IVA INDETRAIBILE

            nRowCSIva = 0
            ' The split-payment rows are inserted right after every row that has a negative
            ' pn_csriga at this moment, which assumes those rows sit at the top of PRINOT. With
            ' two such rows, the pair lands at indexes 2 and 3.
            nRowCSIva = nRowCSIva + dsPrin.Tables("PRINOT").Select("pn_csriga < 0").Length '(-3 per IVA indetrail e -4 idet+Totimp, -10 cliforn non ci sono) 
            'per causale iva splut payment imposto il nostro -2 

            'Assegno struttura di dati dalla tabella delle contropartite alla tabella in cui ho copiato tale struttura
            dttCliFornVirtuale = dsPrin.Tables("PRINOT").Clone()

            oClePrin.CompilaPrimaRigaPrinot(dttCliFornVirtuale)
            'Assegno valore per l'intestazione di colonna del clienteFornitore
            If Not lbConto.Text.Contains(vbCrLf) Then
                dttCliFornVirtuale.Rows(0).Item("xx_conto") = lbConto.Text
            Else
                dttCliFornVirtuale.Rows(0).Item("xx_conto") = lbConto.Text.Substring(0, lbConto.Text.IndexOf(vbCrLf))
            End If
            'ATTENZIONE AL NUMERO DI RIGA DA METTERE SE DOVESSI CAMBIARE QUELLO ESISTENTE DEVI ASSEGNARLO IN BOUND AL CAMBIO DI CONTO !!!!!!
            dttCliFornVirtuale.Rows.Item(0).Item("pn_riga") = 2
            ' Unlike the -10 row, these rows have a positive pn_riga (2 and 3), so the "pn_riga >
            ' 0" counts in BloccaColonne and DisableNewRow include them. They are found again by
            ' pn_csriga -2, not by pn_riga.
            dttCliFornVirtuale.Rows.Item(0).Item("pn_csriga") = -2
            dttCliFornVirtuale.Rows.Item(0).Item("pn_descr") = oApp.Tr(Me, 130655537760406482, "IVA SPLIT PAYMENT")
            dttCliFornVirtuale.Rows.Item(0).Item("pn_controp") = oClePrin.lContoIVASplitPayment
            dttCliFornVirtuale.Rows.Item(0).Item("xx_descontrop") = oClePrin.strContoIVASplitPayment

            ' The first row takes the side given by strSegnoContiva1 and the second row takes the
            ' other. pn_importo is signed and xx_importoda is not. With a total of 500 and sign
            ' "D", row 2 has pn_dare 500 and pn_importo 500, row 3 has pn_avere 500 and pn_importo
            ' -500, and the pair nets to zero.
            If oClePrin.strSegnoContiva1 = "D" Then
                dttCliFornVirtuale.Rows.Item(0).Item("pn_importo") = dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_dare") = dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_avere") = 0
                dttCliFornVirtuale.Rows.Item(0).Item("pn_darave") = "D"
                dttCliFornVirtuale.Rows.Item(0).Item("xx_importoda") = dImponibileTot
            Else
                dttCliFornVirtuale.Rows.Item(0).Item("pn_importo") = -dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_dare") = 0
                dttCliFornVirtuale.Rows.Item(0).Item("pn_avere") = dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_darave") = "A"
                dttCliFornVirtuale.Rows.Item(0).Item("xx_importoda") = dImponibileTot
            End If

            bAllValidante = oClePrin.bNonValidare
            oClePrin.bNonValidare = True
            dsPrin.Tables("PRINOT").Rows.InsertAt(dsPrin.Tables("PRINOT").NewRow, nRowCSIva)
            For Each col As DataColumn In dttCliFornVirtuale.Columns
                dsPrin.Tables("PRINOT").Rows.Item(nRowCSIva).Item(col.ColumnName) = dttCliFornVirtuale.Rows(0).Item(col.ColumnName)
            Next
            oClePrin.bNonValidare = bAllValidante

            'AGGIUNGO RIGA LO CONTIVA
            dttCliFornVirtuale.Rows.Item(0).Item("pn_controp") = dttCliFornVirtuale.Rows.Item(0).Item("pn_conto")
            ' The second row reuses the first row's values with account and counter-account
            ' swapped, so the two rows mirror each other.
            dttCliFornVirtuale.Rows.Item(0).Item("xx_descontrop") = dttCliFornVirtuale.Rows.Item(0).Item("xx_conto")
            dttCliFornVirtuale.Rows.Item(0).Item("pn_conto") = oClePrin.lContoIVASplitPayment
            dttCliFornVirtuale.Rows.Item(0).Item("xx_conto") = oClePrin.strContoIVASplitPayment
            dttCliFornVirtuale.Rows.Item(0).Item("pn_riga") = 3
            dttCliFornVirtuale.Rows.Item(0).Item("pn_csriga") = -2
            dttCliFornVirtuale.Rows.Item(0).Item("pn_descr") = oApp.Tr(Me, 130655536989447346, "IVA SPLIT PAYMENT")
            dttCliFornVirtuale.Rows.Item(0).Item("pn_partite") = "N"
            dttCliFornVirtuale.Rows.Item(0).Item("pn_scadenz") = "N"
            If oClePrin.strSegnoContiva1 = "D" Then
                dttCliFornVirtuale.Rows.Item(0).Item("pn_importo") = -dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_dare") = 0
                dttCliFornVirtuale.Rows.Item(0).Item("pn_avere") = dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_darave") = "A"
                dttCliFornVirtuale.Rows.Item(0).Item("xx_importoda") = dImponibileTot
            Else
                dttCliFornVirtuale.Rows.Item(0).Item("pn_importo") = dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_dare") = dImponibileTot
                dttCliFornVirtuale.Rows.Item(0).Item("pn_avere") = 0
                dttCliFornVirtuale.Rows.Item(0).Item("pn_darave") = "D"
                dttCliFornVirtuale.Rows.Item(0).Item("xx_importoda") = dImponibileTot
            End If
            bAllValidante = oClePrin.bNonValidare
            oClePrin.bNonValidare = True

            ' The second row goes directly below the first one.
            nRowCSIva += 1

            dsPrin.Tables("PRINOT").Rows.InsertAt(dsPrin.Tables("PRINOT").NewRow, nRowCSIva)
            For Each col As DataColumn In dttCliFornVirtuale.Columns
                dsPrin.Tables("PRINOT").Rows.Item(nRowCSIva).Item(col.ColumnName) = dttCliFornVirtuale.Rows(0).Item(col.ColumnName)
            Next

            oClePrin.bNonValidare = bAllValidante
            ' This commits both rows as unchanged, together with any other pending change in
            ' PRINOT.
            dsPrin.Tables("PRINOT").AcceptChanges()
            'Svuoto il DataTable
            oClePrin.bNonValidare = bAllValidante
            dttCliFornVirtuale.Clear()
        Catch ex As Exception
            Dim sErrorDescr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


End Class
