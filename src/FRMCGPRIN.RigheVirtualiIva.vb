' Builds and maintains the synthetic rows of the journal grid held in the PRINOT table of dsPrin.
' AggiungiRigaVirtualeIva rebuilds read-only summary rows from the VAT lines in MOVIVA, one per
' account. AggiungiRigaIvaInded keeps a single row with pn_csriga -1 holding the non-deductible
' VAT amount. Both read flags of oClePrin and exit while bNonValidare is True, which
' AggiungiRigaVirtualeIva sets during its own insertion. CreaNuovaRiga appends a row when the
' grid's new-row position has focus. The SelScad overloads delegate to one another, and the
' five-flag one first lets a custom hook take the call.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports System.Reflection

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

#Region " Codice generato dalla Gestione Maschere "

    Public WithEvents xx_descr1 As SytaVan.NTSGridColumn
    ''' <summary>
    ''' Receives focus in CreaNuovaRiga when, in IsBis mode, no focused or zoomable control is
    ''' found.
    ''' </summary>
    Public WithEvents edDescr As SytaVan.NTSTextBoxStr

#End Region

    ''' <summary>
    ''' Rebuilds the virtual VAT rows from scratch on each call. Old ones are removed, and non-zero
    ''' MOVIVA lines are grouped by mi_conto into one zeroed template row per account. Their amounts
    ''' are summed into dare or avere, and only groups with a non-zero total are inserted near the
    ''' top of PRINOT. A second pass may add one more row on the secondary VAT account.
    ''' </summary>
    Public Overridable Sub AggiungiRigaVirtualeIva()
        Dim rwMovIva() As DataRow = Nothing
        Dim dtCompilaZero As New DataTable
        Dim dtRitorno As New DataTable
        Dim bFatto As Boolean = False
        Dim i As Integer = 0
        Dim dtOrdImport As New DataTable
        Dim rwRitorno As DataRow
        Dim rwNew As DataRow
        'dichiariamo il grouby
        Dim grby As New CLEGROUPBY
        'contatore totale dei gruppi, in seguito il numero di record 
        Dim linec As Integer = 0
        Dim dImpAppoggio As Decimal = 0
        Dim dImvalAppoggio As Decimal = 0
        Dim nConto As Integer = 0
        Dim iNum As Integer = 0
        ' Reset to -10 before use; each new group pre-increments it, so the first virtual row gets
        ' -9, the next -8 and so on.
        Dim iCsRiga As Integer = -9
        Dim iAltraTabella As Integer = 0
        Dim lRitorno As String
        Try

            If IsNothing(oClePrin) Then Exit Sub

            If oClePrin.bNonValidare OrElse bInFormClosing Then Exit Sub
            If dsPrin.Tables.Count = 0 Then Exit Sub
            'Nel caso iva non attiva, esco subito
            If Not oClePrin.bRegistrazIva Then Exit Sub
            If Not oClePrin.bIvaVisContoeIvaInContr Then Exit Sub

            ' Rows numbered -9 through -2 come from a previous run. Deleting backwards and
            ' accepting changes removes them physically, so the rebuild does not duplicate them.
            rwMovIva = dsPrin.Tables("PRINOT").Select("pn_riga > -10 AND pn_riga < -1")
            For i = rwMovIva.Length - 1 To 0 Step -1
                rwMovIva(i).Delete()
            Next
            dsPrin.Tables("PRINOT").AcceptChanges()

            ' With no non-zero VAT amount nothing is rebuilt, which leaves the grid without
            ' virtual rows.
            If dsPrin.Tables("MOVIVA").Select("mi_importo <> 0").Length = 0 Then Exit Sub

            ' The clones copy only the schema. dtCompilaZero holds one template row, filled by
            ' CompilaPrimaRigaPrinot and copied for every group; dtRitorno collects the groups
            ' before insertion.
            dtCompilaZero = dsPrin.Tables("PRINOT").Clone
            dtRitorno = dsPrin.Tables("PRINOT").Clone

            oClePrin.CompilaPrimaRigaPrinot(dtCompilaZero)
            dtCompilaZero.Rows(0)("pn_controp") = edConto.Text
            ' Only the first line of a multi-line account label is used as the counterpart
            ' description.
            If Not lbConto.Text.Contains(ControlChars.NewLine) Then
                dtCompilaZero.Rows(0)("xx_descontrop") = lbConto.Text
            Else
                dtCompilaZero.Rows(0)("xx_descontrop") = lbConto.Text.Substring(0, lbConto.Text.IndexOf(ControlChars.NewLine))
            End If

            'Conto il numero delle righe già inserite
            linec = 0
            ' Rows with pn_csriga -10 stay above the virtual rows, so linec becomes the insert
            ' position of the first one.
            linec += dsPrin.Tables("PRINOT").Select("pn_csriga = -10").Length
            iCsRiga = -10

            'compilare le righe
            Do
                nConto = 0
                ' Pass 0 reads all non-zero VAT lines. The second pass keeps them all only with
                ' bAutoDoubleIva, otherwise just those whose xx_revcharge is not 'N'. Sorting by
                ' mi_conto keeps each account's lines adjacent, which the grouping below relies
                ' on.
                If iAltraTabella = 0 Then
                    rwMovIva = dsPrin.Tables("MOVIVA").Select("mi_importo <> 0", "mi_conto ASC")
                ElseIf oClePrin.bAutoDoubleIva Then
                    rwMovIva = dsPrin.Tables("MOVIVA").Select("mi_importo <> 0", "mi_conto ASC")
                Else
                    rwMovIva = dsPrin.Tables("MOVIVA").Select("mi_importo <> 0 AND xx_revcharge <> 'N'", "mi_conto ASC")
                End If
                For i = 0 To rwMovIva.Length - 1
                    iNum = CLN__STD.NTSCInt(rwMovIva(i)!mi_conto)
                    ' In the second pass every line maps to lCurContiva2, so only the line at i =
                    ' 0 opens a row and all amounts accumulate into it.
                    If iAltraTabella = 1 Then iNum = oClePrin.lCurContiva2
                    If nConto <> iNum Or i = 0 Then
                        nConto = iNum
                        'Se cambia il conto aggiungo una riga
                        'ed incremento l'indice
                        iCsRiga = iCsRiga + 1
                        ' A new group row starts from the template, with the group's account and
                        ' the sign of its first VAT line, all amounts zeroed and pn_riga equal to
                        ' pn_csriga.
                        dtRitorno.ImportRow(dtCompilaZero.Rows(0))
                        rwRitorno = dtRitorno.Rows(dtRitorno.Rows.Count - 1)
                        If iAltraTabella = 0 Then
                            rwRitorno!pn_conto = rwMovIva(i)!mi_conto
                            rwRitorno!xx_conto = rwMovIva(i)!xx_descr1
                            rwRitorno!pn_darave = rwMovIva(i)!mi_darave
                        Else
                            rwRitorno!pn_conto = oClePrin.lCurContiva2
                            rwRitorno!xx_conto = oClePrin.strDesCurContiva2
                            rwRitorno!pn_darave = oClePrin.strSegnoContiva2
                        End If
                        rwRitorno!pn_dare = 0
                        rwRitorno!pn_dareval = 0
                        rwRitorno!pn_avere = 0
                        rwRitorno!pn_avereval = 0
                        rwRitorno!pn_importo = 0
                        rwRitorno!pn_impval = 0
                        rwRitorno!pn_riga = iCsRiga
                        rwRitorno!pn_csriga = iCsRiga
                        rwRitorno!pn_descr = "RIGA VIRTUALE NON MODIFICABILE"
                        rwRitorno = Nothing

                    End If
                    dImpAppoggio = CLN__STD.NTSCDec(rwMovIva(i)!mi_importo)
                    dImvalAppoggio = CLN__STD.NTSCDec(rwMovIva(i)!mi_impval)
                    ' On pass 0, if the line has a non-deductible percentage and either
                    ' bProponiIvaInded or bGiroAutom is set, only the deductible part is summed.
                    ' Example: importo 100 with mi_indetr 40 gives 100 - 40 = 60, and importo -100
                    ' gives -100 - (-40) = -60, so the result keeps its sign. Rounding uses the
                    ' decimals of currency 0 for importo and of nValuta for impval.
                    If CLN__STD.NTSCDec(rwMovIva(i)!mi_indetr) <> 0 And iAltraTabella = 0 Then
                        If oClePrin.bProponiIvaInded Or oClePrin.bGiroAutom Then
                            If CLN__STD.NTSCDec(rwMovIva(i)!mi_importo) < 0 Then
                                dImpAppoggio = CLN__STD.NTSCDec(rwMovIva(i)!mi_importo) - CLN__STD.ArrDblEcc(System.Math.Abs(CLN__STD.NTSCDec(rwMovIva(i)!mi_importo)) * CLN__STD.NTSCDec(rwMovIva(i)!mi_INDETR) / 100, oMenu.TrovaNdec(0)) * -1
                                dImvalAppoggio = CLN__STD.NTSCDec(rwMovIva(i)!mi_impval) - CLN__STD.ArrDblEcc(System.Math.Abs(CLN__STD.NTSCDec(rwMovIva(i)!mi_IMPVAL)) * CLN__STD.NTSCDec(rwMovIva(i)!mi_INDETR) / 100, oMenu.TrovaNdec(oClePrin.nValuta)) * -1

                            Else
                                dImpAppoggio = CLN__STD.NTSCDec(rwMovIva(i)!mi_importo) - CLN__STD.ArrDblEcc(CLN__STD.NTSCDec(rwMovIva(i)!mi_importo) * CLN__STD.NTSCDec(rwMovIva(i)!mi_INDETR) / 100, oMenu.TrovaNdec(0))
                                dImvalAppoggio = CLN__STD.NTSCDec(rwMovIva(i)!mi_impval) - CLN__STD.ArrDblEcc(CLN__STD.NTSCDec(rwMovIva(i)!mi_IMPVAL) * CLN__STD.NTSCDec(rwMovIva(i)!mi_INDETR) / 100, oMenu.TrovaNdec(oClePrin.nValuta))

                            End If
                        End If
                    End If
                    Dim rwCheck As DataRow = dtRitorno.Rows(dtRitorno.Rows.Count - 1)
                    If iAltraTabella = 0 Then
                        ' A line whose D/A sign differs from the group row's (taken from the
                        ' group's first line) is subtracted; e.g. 50 D and 20 A on one account
                        ' give 30 on a D row. In the second pass the row's sign is
                        ' strSegnoContiva2 itself, so nothing is negated.
                        If CLN__STD.NTSCStr(rwCheck!pn_darave) <> CLN__STD.NTSCStr(rwMovIva(i)!mi_darave) Then
                            dImpAppoggio = dImpAppoggio * -1
                            dImvalAppoggio = dImvalAppoggio * -1
                        End If
                    Else
                        If CLN__STD.NTSCStr(rwCheck!pn_darave) <> oClePrin.strSegnoContiva2 Then
                            dImpAppoggio = dImpAppoggio * -1
                            dImvalAppoggio = dImvalAppoggio * -1
                        End If
                    End If
                    rwCheck!pn_importo = CLN__STD.NTSCDec(rwCheck!pn_importo) + dImpAppoggio
                    ' pn_importo gets the signed sum, and the same amount also goes to the dare or
                    ' avere side according to the row's sign.
                    If CLN__STD.NTSCStr(rwCheck!pn_darave) = "D" Then
                        rwCheck!pn_dare = CLN__STD.NTSCDec(rwCheck!pn_dare) + dImpAppoggio
                        rwCheck!pn_dareval = CLN__STD.NTSCDec(rwCheck!pn_dareval) + dImvalAppoggio
                    Else
                        rwCheck!pn_avere = CLN__STD.NTSCDec(rwCheck!pn_avere) + dImpAppoggio
                        rwCheck!pn_avereval = CLN__STD.NTSCDec(rwCheck!pn_avereval) + dImvalAppoggio
                    End If
                    rwCheck = Nothing
                Next
                ' And binds tighter than Or here. A second pass follows pass 0 when nRegiva2 is
                ' set and either bAutoDoubleIva is on, or tb_tipmov in the first row of dttTabcauc
                ' is 'E' with at least one line whose xx_revcharge is not 'N'. The loop always
                ' ends after the second pass.
                If oClePrin.nRegiva2 <> 0 And iAltraTabella = 0 AndAlso _
                    (CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0)("tb_tipmov")) = "E" And dsPrin.Tables("MOVIVA").Select("xx_revcharge <> 'N'").Length > 0 Or _
                     oClePrin.bAutoDoubleIva) Then
                    iAltraTabella = 1
                Else
                    Exit Do
                End If
            Loop

            ' fine aggiunta

            bFatto = oClePrin.bNonValidare
            ' bNonValidare is forced on during insertion and then restored from bFatto.
            oClePrin.bNonValidare = True
            ' Groups summing to zero are dropped. The rest go in pn_riga order at consecutive
            ' positions from linec, copied column by column because each target row is a new row
            ' of the live table.
            For Each rwNew In dtRitorno.Select("pn_importo <> 0", "pn_riga ASC")
                dsPrin.Tables("PRINOT").Rows.InsertAt(dsPrin.Tables("PRINOT").NewRow, linec)
                For Each myColumn As DataColumn In dtRitorno.Columns
                    dsPrin.Tables("PRINOT").Rows(linec)(myColumn.ColumnName) = rwNew(myColumn.ColumnName)
                Next
                linec += 1
            Next
            dsPrin.Tables("PRINOT").AcceptChanges()
            oClePrin.bNonValidare = bFatto
            dtRitorno.Clear()
        Catch ex As Exception

            ' Errors are handed to GestError and not rethrown.
            lRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the single non-deductible VAT row (pn_csriga -1) in step with oClePrin.dIvaNoDetr. It
    ''' deletes the row when the amount is 0, updates it when it exists and otherwise inserts it
    ''' right after the virtual rows. It acts only when bProponiIvaInded and bRegistrazIva are set
    ''' and bGiroAutom is not.
    ''' </summary>
    Public Overridable Sub AggiungiRigaIvaInded()
        Dim lRitorno As String
        Dim iMax As Integer
        Try

            If IsNothing(oClePrin) Then Exit Sub

            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            If dsPrin.Tables.Count = 0 Then Exit Sub

            If Not (oClePrin.bProponiIvaInded And Not oClePrin.bGiroAutom And oClePrin.bRegistrazIva) Then Exit Sub

            ' Nothing to do when there is neither such a row nor an amount.
            If dsPrin.Tables("PRINOT").Select("pn_csriga = -1").Length = 0 And oClePrin.dIvaNoDetr = 0 Then Exit Sub
            'Se ho inserito il duale senza parametri di ricerca, la riga viene messa a 0
            'Posso dunque provate a rimuoverla
            If dsPrin.Tables("PRINOT").Select("pn_csriga = -1").Length > 0 And oClePrin.dIvaNoDetr = 0 Then
                dsPrin.Tables("PRINOT").Select("pn_csriga = -1")(0).Delete()
                dsPrin.Tables("PRINOT").AcceptChanges()
                Exit Sub
            End If

            ' When exactly one row has pn_riga above 0 and the first table row is blank (pn_csriga
            ' above -1, no account, zero amount), the whole table is cleared, which also drops any
            ' virtual rows.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 1 Then
                If CLN__STD.NTSCInt(dsPrin.Tables("PRINOT").Rows(0)("pn_csriga")) > -1 _
                    And CLN__STD.NTSCInt(dsPrin.Tables("PRINOT").Rows(0)("pn_conto")) = 0 And CLN__STD.NTSCDec(dsPrin.Tables("PRINOT").Rows(0)("pn_importo")) = 0 Then
                    'Lasciato cosi e non pensato ad altra tabella in quanto eliminare
                    'in frmscad_iva classe posso inserire solo 1 riga date
                    dsPrin.Tables("PRINOT").Rows.Clear()
                End If
            End If
            Dim rwRitorno() As DataRow = dsPrin.Tables("PRINOT").Select("pn_csriga = -1")
            If rwRitorno.Length > 0 Then
                ' A positive amount goes to dare, a negative one to avere with its sign flipped
                ' (e.g. -15 becomes avere 15). The other side is zeroed so a change of sign leaves
                ' no stale value.
                If oClePrin.dIvaNoDetr > 0 Then
                    rwRitorno(0)!pn_dareval = oClePrin.dIvaNoDetrVal
                    rwRitorno(0)!pn_dare = oClePrin.dIvaNoDetr
                    rwRitorno(0)!pn_avereval = 0
                    rwRitorno(0)!pn_avere = 0
                Else
                    rwRitorno(0)!pn_avereval = oClePrin.dIvaNoDetrVal * -1
                    rwRitorno(0)!pn_avere = oClePrin.dIvaNoDetr * -1
                    rwRitorno(0)!pn_dareval = 0
                    rwRitorno(0)!pn_dare = 0
                End If
            Else
                'quella nuova
                iMax = 0
                ' Rows with pn_csriga below -1 (the virtual rows and the -10 rows) sit at the top,
                ' so their count is the index just after them.
                iMax += dsPrin.Tables("PRINOT").Select("pn_csriga < -1").Length
                dsPrin.Tables("PRINOT").Rows.InsertAt(dsPrin.Tables("PRINOT").NewRow(), iMax)
                pn_conto.Enabled = True
                pn_darave.Enabled = True
                'La metto negativa cosi la ordina all'inizio
                ' a questo punto voglio ordinare in modo diverso
                'Conto quante righe sono già state inserite in modalità diverse e sottraggo
                'il numero al numero di riga ed al contarighe

                With dsPrin.Tables("PRINOT").Rows(iMax)

                    !xx_propobb = "O"
                    !pn_conto = oClePrin.lCurContiva1
                    !pn_descr = "IVA INDETRAIBILE"
                    !pn_csriga = -1
                    ' The row is renumbered to 2 only if no row already has pn_riga 2, and then
                    ' the row counter gnCrighe is lowered by one.
                    If CLN__STD.NTSCInt(dsPrin.Tables("PRINOT").Rows(iMax)("pn_riga")) <> 2 Then
                        If dsPrin.Tables("PRINOT").Select("pn_riga = 2").Length = 0 Then
                            dsPrin.Tables("PRINOT").Rows(iMax)("pn_riga") = 2
                            oClePrin.gnCrighe -= 1
                        End If
                    End If

                    If oClePrin.dIvaNoDetr > 0 Then
                        !pn_dareval = oClePrin.dIvaNoDetrVal
                        !pn_dare = oClePrin.dIvaNoDetr
                    Else
                        !pn_avereval = oClePrin.dIvaNoDetrVal * -1
                        !pn_avere = oClePrin.dIvaNoDetr * -1
                    End If

                End With
            End If
            ' Re-enables row insertion in the grid on both the update and the insert path.
            grvContr.NTSAllowInsert = True
        Catch ex As Exception
            lRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Appends a row to PRINOT when the user is on the grid's new-row position of an entry being
    ''' created or opened. The row is filled through CompilaRigaDaCaucset, and focus then moves to
    ''' its pn_conto cell.
    ''' </summary>
    Public Overridable Sub CreaNuovaRiga(ByVal bEnter As Boolean)
        ' Focus is sampled first, before the focus changes below can alter it.
        Dim bInFocus As Boolean = grContr.ContainsFocus

        Try
            ' In IsBis mode with the grid visible, if neither a focused control nor a zoom control
            ' is found, focus goes to edDescr and no row is added.
            If CLN__STD.IsBis() And grContr.Visible Then
                Dim ctl As Control = NTSFindControlFocused(Me)
                If ctl Is Nothing Then ctl = NTSFindControlForZoom()
                If ctl Is Nothing Then
                    edDescr.Focus()
                    Exit Sub
                End If
            End If
            ' A negative FocusedRowHandle means no data row is focused, as on the grid's new-item
            ' row.
            If (oClePrin.bNew Or oClePrin.bOpen) And grvContr.FocusedRowHandle < 0 And bInFocus And grvContr.NTSAllowInsert Then
                dsPrin.Tables("PRINOT").Rows.Add(dsPrin.Tables("PRINOT").NewRow)
                pn_conto.Enabled = True
                pn_darave.Enabled = True
                Cursor = Cursors.WaitCursor
                oClePrin.CompilaRigaDaCaucset(False, dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1))
                ' RowCount - 2 is chosen when the filled row has pn_csriga 0 or insertion is still
                ' allowed. RowCount - 1 is chosen only for a non-zero pn_csriga with insertion
                ' disabled.
                If CLN__STD.NTSCInt(dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1)("pn_csriga")) = 0 Then
                    grvContr.FocusedRowHandle = grvContr.RowCount - 2
                Else
                    If grvContr.NTSAllowInsert Then
                        grvContr.FocusedRowHandle = grvContr.RowCount - 2
                    Else
                        grvContr.FocusedRowHandle = grvContr.RowCount - 1
                    End If
                End If
                Cursor = Cursors.Default
                grContr.Focus()
                grvContr.FocusedColumn = pn_conto
                grContr.Focus()
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            ' Exceptions whose message mentions DevExpress HideException are swallowed; the others
            ' go to GestError.
            If ex.Message.IndexOf("DevExpress.Utils.HideException") > -1 Then
            Else
                Dim lRitorno As String
                lRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same as the five-flag overload with bZoomAcconti False; on an exception it logs the error
    ''' and returns False.
    ''' </summary>
    Public Overridable Function SelScad(ByVal bDaDist As Boolean, ByVal bDaPt As Boolean, ByVal bDaMav As Boolean, ByVal bDaPvr As Boolean) As Boolean

        Try
            Return SelScad(bDaDist, bDaPt, bDaMav, bDaPvr, False)
        Catch ex As Exception
            Dim lRitorno As String
            lRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    Public Overridable Function SelScad(ByVal bDaDist As Boolean, ByVal bDaPt As Boolean, ByVal bDaMav As Boolean, ByVal bDaPvr As Boolean, ByVal bZoomAcconti As Boolean) As Boolean

        Try
            Dim rw As Object = Nothing
            Dim MyPar As New ArrayList(New Object() {bDaDist, bDaPt, bDaMav, bDaPvr, bZoomAcconti})
            ' A registered custom function may take the call with the same five arguments. Its
            ' result is returned as Boolean, and the default path is skipped.
            If CLN__STD.CheckInvokeCustomFunction(CustomClass, Me, MethodBase.GetCurrentMethod(), MyPar, rw) Then
                Return CBool(rw)
            End If
            ' Default path: the overload with one more flag, passed as False. An exception there
            ' is logged and the function returns False.
            Return SelScad(bDaDist, bDaPt, bDaMav, bDaPvr, bZoomAcconti, False)

        Catch ex As Exception
            Dim lRitorno As String
            lRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

End Class
