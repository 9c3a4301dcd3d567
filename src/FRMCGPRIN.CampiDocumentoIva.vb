' Handles focus and validation events for the form's document date, description, currency,
' exchange rate and VAT protocol fields, keeping the controls and the oClePrin object in step.
' Most Validated handlers return early when oClePrin is Nothing or its bNonValidare flag (and in
' several, bInApri) is set. They then pass the parsed field value to the oClePrin method of the
' same name and copy its results back into controls. Enter and Leave handlers pair up through
' fields such as lNumpro1Enter: Enter records the value and Leave compares against it to set flags
' like bForzaProt1 or bConfnumdoc. Exceptions raised inside each Try block go to
' CLN__STD.GestError.
Partial Public Class FRMCGPRIN
  Inherits FRM__CHIL

  Public Overridable Sub edNumdoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumdoc.Leave
    Try
      ' For a new record, leaving the document number with a value different from lNumdocEnter
      ' clears bConfnumdoc; if the value matches, the flag is left as it was.
      If oClePrin.bNew And Not CLN__STD.NTSCInt(edNumdoc.Text) = lNumdocEnter Then
        oClePrin.bConfnumdoc = False
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edDatdoc_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDatdoc.Validated
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub
      If oClePrin.bInApri Then Exit Sub

      ' oClePrin receives the new date before the description, plafond date and year fields below
      ' are recalculated, so those steps see its updated state.
      oClePrin.edDatdoc_Validated(edDatdoc.Text, bChange)

      ' Follow-up updates run only when the text differs from OldEditValue, so validating an
      ' unchanged date leaves the dependent fields as the user set them.
      If Not edDatdoc.Text = CLN__STD.NTSCStr(edDatdoc.OldEditValue) Then
        CorreggiDescrGr()
        If oClePrin.bRegistrazIva And oClePrin.bNew And Not edDatdoc.Text.Trim = "" Then
          ' When strDataPlafondProposta is "D", the plafond date is proposed equal to the document
          ' date and is also stored in oClePrin.strDtcomplaf.
          If strDataPlafondProposta = "D" Then
            edDtcomPlaf.Text = edDatdoc.Text
            oClePrin.strDtcomplaf = edDtcomPlaf.Text
          End If
          If bPartitaFattureDaDatdoc And oClePrin.bNew And Not edDatdoc.Text.Trim = "" Then
            Dim d As Date = CLN__STD.NTSCDate(edDatdoc.Text)
            ' The year is copied only when it is above 2000. For example, a date in 2024 writes
            ' 2024 into edAnnpar and passes it to oClePrin.edAnnpar_Validated, while a date in
            ' 2000 or earlier leaves edAnnpar untouched.
            If d.Year > 2000 Then
              edAnnpar.Text = CLN__STD.NTSCDate(edDatdoc.Text).Year.ToString
              oClePrin.edAnnpar_Validated(CLN__STD.NTSCInt(edAnnpar.Text))
            End If
          End If
        End If
      End If
      ' VisHideGrid runs after every validation that passes the guards, even when the date did not
      ' change.
      VisHideGrid()

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  Public Overridable Sub edDescr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDescr.Validated
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub
      If oClePrin.bInApri Then Exit Sub

      ' The description is stored in oClePrin on every validation, but CorreggiDescrGr runs only
      ' when the text actually changed.
      oClePrin.strDescr = edDescr.Text
      If Not edDescr.Text = CLN__STD.NTSCStr(edDescr.OldEditValue) Then
        CorreggiDescrGr()
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edValuta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edValuta.Validated
    Dim sValu As String = ""
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub

      ' If oClePrin rejects the currency code, the field reverts to its previous value; otherwise
      ' lbValuta takes sValu.
      If Not oClePrin.edValuta_Validated(CLN__STD.NTSCInt(edValuta.Text), sValu) Then
        edValuta.Text = CLN__STD.NTSCStr(edValuta.OldEditValue)
      Else
        lbValuta.Text = sValu
      End If
      ' A non-zero currency code enables the rate and shows the currency total. Each value column
      ' is shown only when its base column, MI_IMPONIB or MI_IMPORTO, is visible. Code 0 disables
      ' the rate, resets it to "0" and hides the total and both value columns.
      If Not CLN__STD.NTSCInt(edValuta.Text) = 0 Then
        edCambio.Enabled = True
        edTotdocv.Visible = True
        If MI_IMPONIB.Visible Then MI_IMPONIBVAL.Visible = True
        If MI_IMPORTO.Visible Then MI_IMPVAL.Visible = True
      Else
        edCambio.Enabled = False
        edCambio.Text = "0"
        edTotdocv.Visible = False
        MI_IMPONIBVAL.Visible = False
        MI_IMPVAL.Visible = False
      End If
      VisColonneValuta()
      If CLN__STD.NTSCInt(edValuta.Text) > 0 Then
        If oClePrin.bNew Then
          ' For a new record, CercaCambioDiOggi looks up the rate on the document date when
          ' bUsaDtDocPerCambioSuRegA is set, the date is filled and strTregiva1 is "A". Otherwise
          ' it uses the registration date. The result goes into both edCambio and
          ' oClePrin.dCambio.
          If oClePrin.bUsaDtDocPerCambioSuRegA And Not edDatdoc.Text.Trim = "" And (oClePrin.strTregiva1 = "A" Or oClePrin.strTregiva1 = "A") Then
            edCambio.Text = oClePrin.CercaCambioDiOggi(CLN__STD.NTSCInt(edValuta.Text), edDatdoc.Text).ToString
          Else
            edCambio.Text = oClePrin.CercaCambioDiOggi(CLN__STD.NTSCInt(edValuta.Text), edDatreg.Text).ToString
          End If
          oClePrin.dCambio = CLN__STD.NTSCDec(edCambio.Text)
        End If
      End If
      edCambio.Focus()

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edCambio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCambio.Validated
    ' dTotVal starts from the current edTotdoc value and is passed to oClePrin.edCambio_Validated.
    ' When validation succeeds, edTotdoc is rewritten from it.
    Dim dTotVal As Decimal = CLN__STD.NTSCDec(edTotdoc.Text)
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub
      If oClePrin.bInApri Then Exit Sub

      ' A zero rate is refused only while a currency is set. The previous rate is restored and
      ' focus stays on the field.
      If CLN__STD.NTSCDec(edCambio.Text) = 0 And Not CLN__STD.NTSCInt(edValuta.Text) = 0 Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 127979724883160816, "Digitare il valore del cambio"))
        edCambio.Text = CLN__STD.NTSCStr(edCambio.OldEditValue)
        edCambio.Focus()
        Exit Sub
      End If
      ' oClePrin is consulted only when the rate changed to a non-zero value. For example, moving
      ' from 1.1 to 1.2 triggers it, while re-entering 1.1 does not.
      If Not CLN__STD.NTSCDec(edCambio.Text) = CLN__STD.NTSCDec(CLN__STD.NTSCStr(edCambio.OldEditValue)) _
              And Not CLN__STD.NTSCDec(edCambio.Text) = 0 Then
        Dim bErr As Boolean
        ' The date is chosen by the same rule as in edValuta_Validated, and the two branches
        ' differ only in the date passed. On failure the old rate is restored and edTotdoc is left
        ' as it was.
        If oClePrin.bUsaDtDocPerCambioSuRegA And Not edDatdoc.Text.Trim = "" And (oClePrin.strTregiva1 = "A" Or oClePrin.strTregiva1 = "A") Then
          bErr = Not oClePrin.edCambio_Validated(CLN__STD.NTSCInt(edValuta.Text), CLN__STD.NTSCDec(edCambio.Text), edDatdoc.Text, dTotVal, _
                                              CLN__STD.NTSCDec(edTotdocv.Text))
          If bErr Then
            edCambio.Text = CLN__STD.NTSCStr(edCambio.OldEditValue)
          Else
            edTotdoc.Text = dTotVal.ToString
          End If

        Else
          bErr = Not oClePrin.edCambio_Validated(CLN__STD.NTSCInt(edValuta.Text), CLN__STD.NTSCDec(edCambio.Text), edDatreg.Text, dTotVal, _
                                               CLN__STD.NTSCDec(edTotdocv.Text))
          If bErr Then
            edCambio.Text = CLN__STD.NTSCStr(edCambio.OldEditValue)
          Else
            edTotdoc.Text = dTotVal.ToString
          End If
        End If
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edRegiva1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edRegiva1.Validated
    Dim bNoProt As Boolean = False
    Dim sDesAtt As String = ""
    Dim bDisab As Boolean = False
    Dim nNumpro1 As Integer = 0
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub

      ' The register is validated against the registration year. On failure it resets to 0, is
      ' re-enabled and focused, edNumpro1 shows oClePrin.nNumpro1, and every later step is
      ' skipped. On success bDisab decides whether the register stays editable.
      If Not oClePrin.edRegiva1_Validated(CLN__STD.NTSCInt(edRegiva1.Text), CLN__STD.NTSCDate(edDatreg.Text).Year, sDesAtt, bNoProt, bDisab) Then
        edRegiva1.Enabled = True
        edRegiva1.Text = "0"
        edNumpro1.Text = oClePrin.nNumpro1.ToString
        edRegiva1.Focus()
        Exit Sub
      Else
        edRegiva1.Enabled = Not bDisab
      End If
      edAlfpro1.Text = oClePrin.strAlfpro1
      lbDesatti.Text = sDesAtt
      ' bNoProt locks both protocol fields. Otherwise they are enabled and, if the register field
      ' is visible, RitornaNumPro proposes the next number for protocol 1.
      If bNoProt Then
        edAlfpro1.Enabled = False
        edNumpro1.Enabled = False
      Else
        edAlfpro1.Enabled = True
        edNumpro1.Enabled = True

        If edRegiva1.Visible Then
          nNumpro1 = oClePrin.RitornaNumPro(oClePrin.strTregiva1, edAlfpro1.Text, CLN__STD.NTSCInt(edRegiva1.Text), 1)
          ' When the proposed number already equals the shown one, edNumpro1_Validated is called
          ' directly so that oClePrin still receives it. A different number only updates the text.
          ' In both cases bForzaProt1 is cleared because the number is proposed, not forced.
          If CLN__STD.NTSCInt(edNumpro1.Text) = nNumpro1 Then
            edNumpro1.Text = nNumpro1.ToString
            edNumpro1_Validated(edNumpro1, Nothing)
          Else
            edNumpro1.Text = nNumpro1.ToString
          End If
          oClePrin.bForzaProt1 = False
        End If
      End If
      If oClePrin.bRegistrazIva And edRegiva1.Enabled Then
        SetColumnIva()
      End If
      ' When dTiporelProtNum is 1, the protocol series and number are copied from the document
      ' series and number (document 125 gives protocol 125) and the forced flag is cleared;
      ' dTiporelProtNum2 does the same for protocol 2. For a new record, edDtcomIva is then
      ' recomputed by CalcolaDtcomiva.
      If oClePrin.bRegistrazIva Then
        If oClePrin.dTiporelProtNum = 1 Then
          edAlfpro1.Text = edAlfdoc.Text
          edNumpro1.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
          oClePrin.bForzaProt1 = False
        End If
        If oClePrin.dTiporelProtNum2 = 1 Then
          edAlfpro2.Text = edAlfdoc.Text
          edNumpro2.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
          oClePrin.bForzaProt2 = False
        End If
        If oClePrin.bNew Then
          edDtcomIva.Text = oClePrin.CalcolaDtcomiva
        End If
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edAlfpro1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAlfpro1.Validated
    Dim sErr As String = ""
    Try
      ' TestSerieMaxLen may return an adjusted series, and it replaces the text before the guards,
      ' so the series rule applies even when validation is suppressed.
      sErr = CLN__STD.TestSerieMaxLen(edAlfpro1.Text, False)
      If Not sErr = edAlfpro1.Text Then
        edAlfpro1.Text = sErr
      End If

      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub
      If oClePrin.bInApri Then Exit Sub

      ' An empty series becomes a single space and a lowercase one is uppercased. Each case ends
      ' the handler right after the assignment, without notifying oClePrin or recomputing the
      ' number.
      If edAlfpro1.Text = "" Then
        edAlfpro1.Text = " "
        Exit Sub
      End If
      If Not edAlfpro1.Text = edAlfpro1.Text.ToUpper Then
        edAlfpro1.Text = edAlfpro1.Text.ToUpper
        Exit Sub
      End If

      ' oClePrin is told of the series only when it differs from OldEditValue.
      If Not edAlfpro1.Text = CLN__STD.NTSCStr(edAlfpro1.OldEditValue) Then
        If Not oClePrin.bInApri Then
          oClePrin.edAlfpro1_Validated(edAlfpro1.Text)
        End If
      End If

      ' The protocol number is recomputed only when the series differs from its value on entry
      ' (NTSTextEnter) and the field is enabled.
      If Not edAlfpro1.Text = edAlfpro1.NTSTextEnter And edAlfpro1.Enabled Then
        If Not oClePrin.bInApri Then
          edNumpro1.Text = oClePrin.RitornaNumPro(oClePrin.strTregiva1, edAlfpro1.Text, CLN__STD.NTSCInt(edRegiva1.Text), 1).ToString
        End If
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edNumpro1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumpro1.Enter
    Try
      ' A zero or empty number on entry is filled with the next proposed number for protocol 1,
      ' and bForzaProt1 is cleared. The resulting value is kept in lNumpro1Enter for the Leave and
      ' Validated handlers.
      If CLN__STD.NTSCInt(edNumpro1.Text) = 0 Then
        edNumpro1.Text = oClePrin.RitornaNumPro(oClePrin.strTregiva1, edAlfpro1.Text, CLN__STD.NTSCInt(edRegiva1.Text), 1).ToString
        oClePrin.bForzaProt1 = False
      End If
      lNumpro1Enter = CLN__STD.NTSCInt(edNumpro1.Text)

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edNumpro1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumpro1.Leave
    Try
      ' For a new record, changing a non-zero entry number marks protocol 1 as forced. For
      ' example, entering with 57 and leaving with 60 sets bForzaProt1, while entering with 0
      ' never does.
      If oClePrin.bNew And Not CLN__STD.NTSCInt(edNumpro1.Text) = lNumpro1Enter _
              And Not lNumpro1Enter = 0 Then
        oClePrin.bForzaProt1 = True
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edNumpro1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNumpro1.Validated
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub
      If oClePrin.bInApri Then Exit Sub

      ' When strObbnpro is "S", an enabled field cannot be left at 0: an error is shown and the
      ' value from entry is restored. Otherwise oClePrin receives both the new and the previous
      ' number.
      If oClePrin.strObbnpro = "S" And CLN__STD.NTSCInt(edNumpro1.Text) = 0 And edNumpro1.Enabled Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127984851477343750, "Numero protocollo 1 obbligatorio"))
        edNumpro1.Text = CLN__STD.NTSCStr(lNumpro1Enter)
        Exit Sub
      End If
      oClePrin.edNumpro1_Validated(CLN__STD.NTSCInt(edNumpro1.Text), CLN__STD.NTSCInt(edNumpro1.OldEditValue))

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edRegiva2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edRegiva2.Validated
    Dim bNoProt As Boolean = False
    Dim sDesAtt As String = ""
    Dim bDisab As Boolean = False
    Dim nNumpro2 As Integer = 0
    Try
      If oClePrin Is Nothing Then Exit Sub
      If oClePrin.bNonValidare Then Exit Sub

      ' Register 2 is validated only when oClePrin.strTregiva2 is not blank. The steps mirror
      ' edRegiva1_Validated for the second protocol, including the direct call to
      ' edNumpro2_Validated when the proposed number is unchanged.
      If Not oClePrin.strTregiva2.Trim = "" Then
        If Not oClePrin.edRegiva2_Validated(CLN__STD.NTSCInt(edRegiva2.Text), CLN__STD.NTSCDate(edDatreg.Text).Year, _
                                            sDesAtt, bNoProt, bDisab) Then
          edRegiva2.Enabled = True
          edRegiva2.Text = "0"
          edNumpro2.Text = oClePrin.nNumpro2.ToString
          edRegiva2.Focus()
          Exit Sub
        Else
          edRegiva2.Enabled = Not bDisab
        End If
        edAlfpro2.Text = oClePrin.strAlfpro2
        ' lbDesatti is shared with register 1, so it shows the description from whichever register
        ' was validated last.
        lbDesatti.Text = sDesAtt
        If bNoProt Then
          edAlfpro2.Enabled = False
          edNumpro2.Enabled = False
        Else
          edAlfpro2.Enabled = True
          edNumpro2.Enabled = True
          If edRegiva2.Visible Then
            nNumpro2 = oClePrin.RitornaNumPro(oClePrin.strTregiva2, edAlfpro2.Text, CLN__STD.NTSCInt(edRegiva2.Text), 2)
            If CLN__STD.NTSCInt(edNumpro2.Text) = nNumpro2 Then
              edNumpro2.Text = nNumpro2.ToString
              edNumpro2_Validated(edNumpro2, Nothing)
            Else
              edNumpro2.Text = nNumpro2.ToString
            End If
            oClePrin.bForzaProt2 = False
          End If
        End If

        If oClePrin.bRegistrazIva And edRegiva2.Enabled Then
          SetColumnIva()
        End If
      End If

      ' Unlike the register 1 handler, this copy from the document number runs even when
      ' strTregiva2 is blank, and edDtcomIva is not recomputed here.
      If oClePrin.bRegistrazIva Then
        If oClePrin.dTiporelProtNum = 1 Then
          edAlfpro1.Text = edAlfdoc.Text
          edNumpro1.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
          oClePrin.bForzaProt1 = False
        End If
        If oClePrin.dTiporelProtNum2 = 1 Then
          edAlfpro2.Text = edAlfdoc.Text
          edNumpro2.Text = CLN__STD.NTSCInt(edNumdoc.Text).ToString
          oClePrin.bForzaProt2 = False
        End If
      End If

    Catch ex As Exception
      Dim sFlags As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

End Class
