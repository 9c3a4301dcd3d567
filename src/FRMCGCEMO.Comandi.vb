' Toolbar commands and grid setup for a form that edits movement rows bound through dcCemo to
' grvCemo, with oCleprin holding the record logic and the settings data. Validating a causale puts
' the movement type in oCleprin.strCemoTipmov. AbilitaCampi and SettaColonne then read that type
' to decide which editors and grid columns are usable. The Fiscale and Civilistico buttons act as
' a pair that picks which columns SettaColonne shows. Save, delete, exit and the grid's pre-commit
' event all go through Salva, and every Try block sends its exceptions to CLN__STD.GestError.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FRMCGCEMO
  Inherits FRM__CHIL
  '-------------------------------------------------------------
  '-------------------------------------------------------------
  '-------------------------------------------------------------


  Public Overridable Sub tlbRipristina_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRipristina.ItemClick
    ' The grid's Before and After calls wrap the restore. If Before returns False nothing is
    ' restored, so After must only run once oCleprin has rebuilt the record at the current binding
    ' position under the active filter.
    Try
      If Not grvCemo.NTSRipristinaRigaCorrenteBefore(dcCemo, True) Then Exit Sub
      '
      oCleprin.RecordRipristinaCESPITI(dcCemo.Position, dcCemo.Filter)
      '
      grvCemo.NTSRipristinaRigaCorrenteAfter()

    Catch ex As Exception
      ' GestError gets the exception, the form, the application's error info and the log file
      ' path, so the exception stops here and is not rethrown.
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbSalva_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSalva.ItemClick
    Try
      ' False marks an ordinary save, while the delete handler passes True after removing the row.
      ' The Boolean result is not checked here.
      Salva(False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbCancella_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancella.ItemClick
    Try
      ' A row may be deleted only if its registration date is on or after tb_dtulcalamm and
      ' strictly after both tb_dtulcontce and tb_dtulregce, all read from the first row of
      ' dttDitta. For example, with strDatreg 15/03 and tb_dtulcalamm 15/03 the first test passes,
      ' but the delete is refused if tb_dtulcontce is also 15/03. The plain And evaluates all
      ' three comparisons, and an empty dttDitta ends in the Catch.
      If Not (CLN__STD.NTSCDate(oCleprin.strDatreg) >= CLN__STD.NTSCDate(oCleprin.dttDitta.Rows(0)("tb_dtulcalamm")) And _
         CLN__STD.NTSCDate(oCleprin.strDatreg) > CLN__STD.NTSCDate(oCleprin.dttDitta.Rows(0)("tb_dtulcontce")) And _
         CLN__STD.NTSCDate(oCleprin.strDatreg) > CLN__STD.NTSCDate(oCleprin.dttDitta.Rows(0)("tb_dtulregce"))) Then
        ' The message text goes through oApp.Tr with a numeric key and the Italian default text.
        oApp.MsgBoxErr(oApp.Tr(Me, 128455783185418000, "movimento non cancellabile : anteriore ad una delle ultime elaborazioni definitive " & _
                        " cespiti (vedi anagrafica ditta) "))
      Else

        ' The grid removes the current row first. If that call returns False, Salva is not
        ' reached, so nothing is written.
        If grvCemo.NTSDeleteRigaCorrente(dcCemo, True, Nothing) = False Then Exit Sub
        ' True tells Salva that this save follows a deletion.
        Salva(True)
      End If

    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbZoom_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick
    Try
      ' Opens the standard zoom through NTSCallStandardZoom, with no logic specific to this form.
      NTSCallStandardZoom()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub tlbFiscale_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbFiscale.ItemClick
    ' Fiscale and Civilistico behave as a pair where exactly one stays down. Pressing Fiscale
    ' raises Civilistico, and releasing it while Civilistico is up pushes it back down.
    If tlbFiscale.Down Then
      tlbCivilistico.Down = Not tlbFiscale.Down
      ' Civilistico was just raised, so this passes False and SettaColonne shows the fiscal set.
      SettaColonne(tlbCivilistico.Down)
    Else
      ' The columns are not redrawn here, because the fiscal view is already the one showing.
      If tlbCivilistico.Down = False Then tlbFiscale.Down = True
    End If

  End Sub

  ''' <summary>
  ''' Mirrors tlbFiscale_ItemClick with the roles swapped. Pressing it switches SettaColonne to the
  ''' civil set, and releasing it while Fiscale is up pushes it back down.
  ''' </summary>
  Public Overridable Sub tlbCivilistico_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCivilistico.ItemClick
    If tlbCivilistico.Down Then
      tlbFiscale.Down = Not tlbCivilistico.Down
      SettaColonne(tlbCivilistico.Down)
    Else
      If tlbFiscale.Down = False Then tlbCivilistico.Down = True
    End If
  End Sub
  Public Overridable Sub tlbEsci_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
    ' The form closes only when Salva reports success. A failed save keeps the window open so the
    ' edits are not lost.
    If Not Salva(False) Then
    Else
      Close()
    End If
  End Sub
  '
  Public Overridable Function AbilitaCampi() As Boolean
    ' Disables editors according to the movement type. Some controls only have Enabled cleared
    ' while others go through GctlSetVisEnab, and the split differs by type. A type in none of the
    ' Case lists changes nothing. The function returns True on success and False, the Boolean
    ' default, if an exception is caught.
    Try
      Select Case oCleprin.strCemoTipmov
        Case "A", "I" 'Testo libero, o storico
          '
          GctlSetVisEnab(me_valore, False)
          GctlSetVisEnab(me_civvalore, False)
          '
          me_foamm.Enabled = False
          me_foamant.Enabled = False
          me_foamac.Enabled = False
          me_ammded.Enabled = False
          me_amnoded.Enabled = False
          me_amannoded.Enabled = False
          me_amacnoded.Enabled = False
          me_foamim.Enabled = False
          me_foamma.Enabled = False
          me_foamspe.Enabled = False
          me_amnodedf.Enabled = False
          me_plusval.Enabled = False
          me_minusval.Enabled = False
          me_plusvaltas.Enabled = False
          me_minusnoded.Enabled = False
          me_valvend.Enabled = False
          '
          me_civfoamm.Enabled = False
          me_civfoamant.Enabled = False
          me_civfoamac.Enabled = False
          me_civfoamim.Enabled = False
          me_civfoamma.Enabled = False
          me_civfoamspe.Enabled = False
          me_civplusval.Enabled = False
          me_civminusval.Enabled = False
          me_civvalvend.Enabled = False
          '
          edConto.Enabled = False
          edNumdoc.Enabled = False
          edAlfdoc.Enabled = False
          edAnndoc.Enabled = False
          edDatdoc.Enabled = False
          edNumpro.Enabled = False
          edAlfprot.Enabled = False
        ' M keeps the document fields on plain Enabled = False, while P, T and D route them
        ' through GctlSetVisEnab. All four route every fiscal and civil fund field the same way,
        ' and only this branch touches me_civvalcesced.
        Case "M", "P", "T", "D" 'Nota di riclassificazione, nota di ammortamento, cessione parziale, cessione totale
          If oCleprin.strCemoTipmov = "M" Then
            GctlSetVisEnab(me_valore, False)
            GctlSetVisEnab(me_civvalore, False)
            edConto.Enabled = False
            edNumdoc.Enabled = False
            edAlfdoc.Enabled = False
            edAnndoc.Enabled = False
            edDatdoc.Enabled = False
            edNumpro.Enabled = False
            edAlfprot.Enabled = False
          Else
            GctlSetVisEnab(me_valore, False)
            GctlSetVisEnab(me_civvalore, False)
            GctlSetVisEnab(edConto, False)
            GctlSetVisEnab(edNumdoc, False)
            GctlSetVisEnab(edAlfdoc, False)
            GctlSetVisEnab(edAnndoc, False)
            GctlSetVisEnab(edDatdoc, False)
            GctlSetVisEnab(edNumpro, False)
            GctlSetVisEnab(edAlfprot, False)
          End If
          '
          GctlSetVisEnab(me_foamm, False)
          GctlSetVisEnab(me_foamant, False)
          GctlSetVisEnab(me_foamac, False)
          GctlSetVisEnab(me_ammded, False)
          GctlSetVisEnab(me_amnoded, False)
          GctlSetVisEnab(me_amannoded, False)
          GctlSetVisEnab(me_amacnoded, False)
          GctlSetVisEnab(me_foamim, False)
          GctlSetVisEnab(me_foamma, False)
          GctlSetVisEnab(me_foamspe, False)
          GctlSetVisEnab(me_amnodedf, False)
          GctlSetVisEnab(me_plusval, False)
          GctlSetVisEnab(me_minusval, False)
          GctlSetVisEnab(me_plusvaltas, False)
          GctlSetVisEnab(me_minusnoded, False)
          GctlSetVisEnab(me_valvend, False)
          '
          GctlSetVisEnab(me_civfoamm, False)
          GctlSetVisEnab(me_civfoamant, False)
          GctlSetVisEnab(me_civfoamac, False)
          GctlSetVisEnab(me_civfoamma, False)
          GctlSetVisEnab(me_civfoamspe, False)
          GctlSetVisEnab(me_civplusval, False)
          GctlSetVisEnab(me_civminusval, False)
          GctlSetVisEnab(me_civvalvend, False)
          GctlSetVisEnab(me_civvalcesced, False)
        ' The six types listed here route every value, fund, gain/loss and document field through
        ' GctlSetVisEnab, fiscal and civil alike.
        Case "R", "N", "Q", "S", "Z", "X" 'Rivalutazione civilistica, Rivalutaz. civilistica per sconto, contributi c/impianti, fondo amm. iniziale, rivalutazione civile fiscale, s/valutazione civile / fiscale
          GctlSetVisEnab(me_valore, False)
          '
          GctlSetVisEnab(me_foamm, False)
          GctlSetVisEnab(me_foamant, False)
          GctlSetVisEnab(me_foamac, False)
          GctlSetVisEnab(me_ammded, False)
          GctlSetVisEnab(me_amnoded, False)
          GctlSetVisEnab(me_amannoded, False)
          GctlSetVisEnab(me_amacnoded, False)
          GctlSetVisEnab(me_foamim, False)
          GctlSetVisEnab(me_foamma, False)
          GctlSetVisEnab(me_foamspe, False)
          GctlSetVisEnab(me_amnodedf, False)
          GctlSetVisEnab(me_plusval, False)
          GctlSetVisEnab(me_minusval, False)
          GctlSetVisEnab(me_plusvaltas, False)
          GctlSetVisEnab(me_minusnoded, False)
          GctlSetVisEnab(me_valvend, False)
          '
          GctlSetVisEnab(me_civvalore, False)
          '
          GctlSetVisEnab(me_civfoamm, False)
          GctlSetVisEnab(me_civfoamant, False)
          GctlSetVisEnab(me_civfoamac, False)
          GctlSetVisEnab(me_civfoamma, False)
          GctlSetVisEnab(me_civfoamspe, False)
          GctlSetVisEnab(me_civplusval, False)
          GctlSetVisEnab(me_civminusval, False)
          GctlSetVisEnab(me_civvalvend, False)
          '
          GctlSetVisEnab(edConto, False)
          GctlSetVisEnab(edNumdoc, False)
          GctlSetVisEnab(edAlfdoc, False)
          GctlSetVisEnab(edAnndoc, False)
          GctlSetVisEnab(edDatdoc, False)
          GctlSetVisEnab(edNumpro, False)
          GctlSetVisEnab(edAlfprot, False)
      End Select
      ' The caller in edCausale_Validated does not check this result.
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Function
  '
  '
  ' Cambia tra visualizzare dati fiscali o civili
  Public Overridable Sub SettaColonne(bCivil As Boolean)
    ' col_civile is never reassigned, so the ElseIf below is the same test as bCivil being True.
    Dim col_civile As Boolean = True
    Try
      Dim nCol As Integer
      '
      For nCol = 0 To grvCemo.Columns.Count - 1
        If grvCemo.Columns(nCol).Name <> "me_codcesp" And grvCemo.Columns(nCol).Name <> "xx_codcesp" And grvCemo.Columns(nCol).Name <> "me_datreg" Then
          grvCemo.Columns(nCol).Visible = False
        End If
      Next
      '
      If Not bCivil Then
        Select Case oCleprin.strCemoTipmov
          Case "A", "I" 'Testo libero, o storico
            GctlSetVisEnab(me_quant, True)
            GctlSetVisEnab(me_valore, True)
          Case "P", "T", "D" 'Nota di ammortamento, cessione parziale, cessione totale
            GctlSetVisEnab(me_quant, True)
            GctlSetVisEnab(me_valvend, True)
            GctlSetVisEnab(me_valore, True)
            GctlSetVisEnab(me_valcesced, True)
            GctlSetVisEnab(me_plusval, True)
            GctlSetVisEnab(me_minusval, True)
            GctlSetVisEnab(me_plusvaltas, True)
            GctlSetVisEnab(me_minusnoded, True)
            '
            If oCleprin.strRilevplus = "V" Then
              GctlSetVisEnab(me_foamm, True)
              GctlSetVisEnab(me_foamant, True)
              GctlSetVisEnab(me_foamac, True)
              GctlSetVisEnab(me_amnoded, True)
              GctlSetVisEnab(me_amannoded, True)
              GctlSetVisEnab(me_amacnoded, True)
              GctlSetVisEnab(me_foamim, True)
              GctlSetVisEnab(me_foamma, True)
              GctlSetVisEnab(me_foamspe, True)
              GctlSetVisEnab(me_amnodedf, True)
              GctlSetVisEnab(me_aliqnorm, True)
              GctlSetVisEnab(me_ridinfmin, True)
              GctlSetVisEnab(me_ammded, True)
            End If
          ' Riclassificazione shows rates, amortization type and fund fields, but no value or
          ' gain/loss columns.
          Case "M" 'Nota di riclassificazione
            GctlSetVisEnab(me_aliq, True)
            GctlSetVisEnab(me_aliqant, True)
            GctlSetVisEnab(me_tipoamm, True)
            GctlSetVisEnab(me_foamm, True)
            GctlSetVisEnab(me_foamant, True)
            GctlSetVisEnab(me_foamac, True)
            GctlSetVisEnab(me_amnoded, True)
            GctlSetVisEnab(me_amannoded, True)
            GctlSetVisEnab(me_amacnoded, True)
            GctlSetVisEnab(me_foamim, True)
            GctlSetVisEnab(me_foamma, True)
            GctlSetVisEnab(me_foamspe, True)
            GctlSetVisEnab(me_amnodedf, True)
            GctlSetVisEnab(me_aliqnorm, True)
            GctlSetVisEnab(me_ridinfmin, True)
            GctlSetVisEnab(me_ammded, True)
          ' Any other type, including R, N, Q, S, Z and X, gets the full fiscal set of value,
          ' fund, gain/loss, rate, quantity and VAT fields.
          Case Else
            GctlSetVisEnab(me_valore, True)
            '
            GctlSetVisEnab(me_foamm, True)
            GctlSetVisEnab(me_foamant, True)
            GctlSetVisEnab(me_foamac, True)
            GctlSetVisEnab(me_ammded, True)
            GctlSetVisEnab(me_amnoded, True)
            GctlSetVisEnab(me_amannoded, True)
            GctlSetVisEnab(me_amacnoded, True)
            GctlSetVisEnab(me_foamim, True)
            GctlSetVisEnab(me_foamma, True)
            GctlSetVisEnab(me_foamspe, True)
            GctlSetVisEnab(me_amnodedf, True)
            GctlSetVisEnab(me_plusval, True)
            GctlSetVisEnab(me_minusval, True)
            GctlSetVisEnab(me_plusvaltas, True)
            GctlSetVisEnab(me_minusnoded, True)
            GctlSetVisEnab(me_valvend, True)
            GctlSetVisEnab(me_aliqnorm, True)
            GctlSetVisEnab(me_ridinfmin, True)
            '
            GctlSetVisEnab(me_quant, True)
            GctlSetVisEnab(me_iva, True)
            GctlSetVisEnab(me_valcesced, True)
            GctlSetVisEnab(me_aliq, True)
            GctlSetVisEnab(me_aliqant, True)
            GctlSetVisEnab(me_tipoamm, True)
        End Select
      ElseIf bCivil = col_civile Then
        Select Case oCleprin.strCemoTipmov
          Case "A", "I" 'Testo libero, o storico
            GctlSetVisEnab(me_quant, True)
            GctlSetVisEnab(me_civvalore, True)
          Case "P", "T", "D" 'Nota di ammortamento, cessione parziale, cessione totale
            GctlSetVisEnab(me_quant, True)
            GctlSetVisEnab(me_civvalvend, True)
            GctlSetVisEnab(me_civvalore, True)
            GctlSetVisEnab(me_civplusval, True)
            GctlSetVisEnab(me_civminusval, True)
            GctlSetVisEnab(me_civvalcesced, True)
            '
            If oCleprin.strRilevplus = "V" Then
              GctlSetVisEnab(me_civtipoamm, True)
              GctlSetVisEnab(me_civfoamm, True)
              GctlSetVisEnab(me_civfoamant, True)
              GctlSetVisEnab(me_civfoamac, True)
              GctlSetVisEnab(me_civfoamma, True)
              GctlSetVisEnab(me_civfoamspe, True)
            End If
          Case "M"
            GctlSetVisEnab(me_civaliq, True)
            GctlSetVisEnab(me_civaliqant, True)
            GctlSetVisEnab(me_civtipoamm, True)
            GctlSetVisEnab(me_civfoamm, True)
            GctlSetVisEnab(me_civfoamant, True)
            GctlSetVisEnab(me_civfoamac, True)
            GctlSetVisEnab(me_civfoamma, True)
            GctlSetVisEnab(me_civfoamspe, True)
          Case Else
            GctlSetVisEnab(me_civvalore, True)
            '
            GctlSetVisEnab(me_civfoamm, True)
            GctlSetVisEnab(me_civfoamant, True)
            GctlSetVisEnab(me_civfoamac, True)
            GctlSetVisEnab(me_civfoamma, True)
            GctlSetVisEnab(me_civfoamspe, True)
            GctlSetVisEnab(me_civplusval, True)
            GctlSetVisEnab(me_civminusval, True)
            GctlSetVisEnab(me_civvalvend, True)
            '
            GctlSetVisEnab(me_civaliq, True)
            GctlSetVisEnab(me_civaliqant, True)
            GctlSetVisEnab(me_civtipoamm, True)
            '
            GctlSetVisEnab(me_quant, True)
            GctlSetVisEnab(me_iva, True)
            GctlSetVisEnab(me_civvalcesced, True)
        End Select
      End If
      '
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '
  Public Overridable Sub edCausale_Validated(sender As Object, e As System.EventArgs) Handles edCausale.Validated
    Dim strcaus As String = ""
    Try
      ' The event can fire before oCleprin is assigned, so the method does nothing until it
      ' exists.
      If oCleprin Is Nothing Then Exit Sub
      ' A causale that converts to 0 counts as none. The label is cleared, cmdCreaCesp and the
      ' grid are disabled, and focus returns to the causale box so no rows are entered without
      ' one.
      If CLN__STD.NTSCInt(edCausale.Text) = 0 Then
        lbCausale.Text = ""
        '
        cmdCreaCesp.Enabled = False
        grvCemo.Enabled = False
        edCausale.Focus()
      Else
        ' oCleprin checks the code and writes its description into strcaus through the second
        ' argument. On failure the box is reset to "0", which leaves the same locked state as an
        ' empty causale.
        If oCleprin.edCausaleCESPITI_Validated(CLN__STD.NTSCInt(edCausale.Text), strcaus) = False Then
          edCausale.Text = "0"
          '
          cmdCreaCesp.Enabled = False
          grvCemo.Enabled = False
          edCausale.Focus()
        Else
          lbCausale.Text = strcaus
          ' For types A and Z the create button goes through GctlSetVisEnab. For other types only
          ' Enabled is cleared.
          If (oCleprin.strCemoTipmov = "A") Or (oCleprin.strCemoTipmov = "Z") Then
            GctlSetVisEnab(cmdCreaCesp, False)
          Else
            cmdCreaCesp.Enabled = False
          End If
          '
          GctlSetVisEnab(grvCemo, False)
          AbilitaCampi()
          SettaColonne(tlbCivilistico.Down)
          ' Focus moves to the grid once it is set up for the new movement type.
          grCemo.Focus()
        End If
      End If
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  '
  Public Overridable Sub grvCemo_NTSBeforeRowUpdate(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvCemo.NTSBeforeRowUpdate
    ' Salva runs before the grid commits an edited row. Setting e.Allow to False on failure keeps
    ' the row in edit, so the grid and the stored data do not drift apart.
    Try
      If Not Salva(False) Then
        e.Allow = False
        Exit Sub
      End If
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub
End Class
