' Handles the grid of MOVCESP rows and the actions around it. Entering a code in me_codcesp runs a
' child form through a CLE__CLDP parameter object, then splits the pipe-delimited text it returns
' to fill the row's value columns. Focus changes in the grid call AbilitaControllifuoriGriglia,
' which binds or clears the bottom panel. Salva hands the save to oCleprin and then disables the
' header controls. Other buttons open other child forms using the current row or oCleprin's
' document data.
Imports SytaVan.CLN__STD

Partial Public Class FRMCGCEMO
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Only acts on edits to me_codcesp in added or modified rows, only when GRIAGG_Running is
    ''' false, and only for the movement types "P" and "T". Other types leave the row unchanged.
    ''' </summary>
    Public Overridable Sub grvCemo_NTSCellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvCemo.NTSCellValueChanged
        Dim rowGriglia As DataRow = Nothing
        Dim Str() As String
        Dim oJolly As CLE__CLDP
        Dim strRet As String
        Try

            rowGriglia = grvCemo.NTSGetCurrentDataRow
            If e.Column.Name = "me_codcesp" And (rowGriglia.RowState = DataRowState.Added Or rowGriglia.RowState = DataRowState.Modified) Then
                If NTSCInt(e.Value) = 0 Then Exit Sub 'Se assegna 0 siamo in fase di crea/elimina, quindi esci
                'Lancio oJolly per la ricerca
                If GRIAGG_Running Then Exit Sub
                If Not rowGriglia Is Nothing Then


                    Select Case oCleprin.strCemoTipmov
                        Case "P", "T"
                            oJolly = New CLE__CLDP
                            oJolly.dPar1 = NTSCInt(rowGriglia.Item("me_codcesp"))
                            ' FRMCEVACE receives the code in dPar1 and answers through strPar1. An
                            ' empty strPar1 leaves the row unchanged.
                            oMenu.RunChild("SytaVan", "FRMCEVACE", "", DittaCorrente, "", "BNCETOVA", oJolly, "", True, True)
                            If oJolly.strPar1 <> "" Then
                                ' Indexes run up to 25, so the reply needs at least 26 fields.
                                ' With fewer fields the exception goes to GestError, and the
                                ' columns already assigned keep their new values.
                                Str = oJolly.strPar1.Split("|"c)
                                rowGriglia.Item("me_VALCESCED") = NTSCDec(Str(1))


                                rowGriglia.Item("me_CIVVALCESCED") = NTSCDec(Str(7))

                                ' When strRilevplus is "F", me_VALORE and me_CIVVALORE keep their
                                ' current values. In every other case they get the negated value
                                ' fields, for example Str(1) "500" stores -500.
                                If oCleprin.strRilevplus <> "F" Then
                                    rowGriglia.Item("me_VALORE") = NTSCDec(Str(1)) * -1
                                    rowGriglia.Item("me_CIVVALORE") = NTSCDec(Str(7)) * -1
                                End If

                                rowGriglia.Item("me_VALVEND") = NTSCDec(Str(2))

                                ' Fund and non-deductible amounts are stored with their sign
                                ' flipped, so a field of "1200" is stored as -1200. Sale price and
                                ' gain/loss fields (2, 5, 6, 8, 11, 12, 20, 21) keep their sign.
                                rowGriglia.Item("me_FOAMM") = NTSCDec(Str(3)) * -1
                                rowGriglia.Item("me_FOAMANT") = NTSCDec(Str(4)) * -1
                                rowGriglia.Item("me_FOAMAC") = NTSCDec(Str(13)) * -1
                                rowGriglia.Item("me_FOAMIM") = NTSCDec(Str(14)) * -1
                                rowGriglia.Item("me_FOAMMA") = NTSCDec(Str(15)) * -1
                                rowGriglia.Item("me_FOAMSPE") = NTSCDec(Str(16)) * -1

                                rowGriglia.Item("me_AMNODED") = NTSCDec(Str(17)) * -1
                                rowGriglia.Item("me_AMANNODED") = NTSCDec(Str(18)) * -1
                                rowGriglia.Item("me_AMACNODED") = NTSCDec(Str(19)) * -1

                                rowGriglia.Item("me_PLUSVAL") = NTSCDec(Str(5))
                                rowGriglia.Item("me_MINUSVAL") = NTSCDec(Str(6))
                                rowGriglia.Item("me_PLUSVALTAS") = NTSCDec(Str(20))
                                rowGriglia.Item("me_MINUSNODED") = NTSCDec(Str(21))

                                rowGriglia.Item("me_CIVVALVEND") = NTSCDec(Str(8))

                                rowGriglia.Item("me_CIVFOAMM") = NTSCDec(Str(9)) * -1

                                rowGriglia.Item("me_CIVFOAMANT") = NTSCDec(Str(10)) * -1 'Non serve
                                rowGriglia.Item("me_CIVFOAMAC") = NTSCDec(Str(22)) * -1
                                rowGriglia.Item("me_CIVFOAMIM") = NTSCDec(Str(23)) * -1
                                rowGriglia.Item("me_CIVFOAMMA") = NTSCDec(Str(24)) * -1
                                rowGriglia.Item("me_CIVFOAMSPE") = NTSCDec(Str(25)) * -1
                                rowGriglia.Item("me_CIVPLUSVAL") = NTSCDec(Str(11))
                                rowGriglia.Item("me_CIVMINUSVAL") = NTSCDec(Str(12))
                            End If
                    End Select
                End If
            End If

        Catch ex As Exception

            ' Errors are reported through GestError, and the result in strRet is not read.
            strRet = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub grvCemo_NTSFocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvCemo.NTSFocusedColumnChanged
        Try
            AbilitaControllifuoriGriglia()
        Catch ex As Exception
            Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' When the focused row has a zero me_codcesp, focus moves to the first column before the
    ''' controls outside the grid are refreshed.
    ''' </summary>
    Public Overridable Sub grvCemo_NTSFocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvCemo.NTSFocusedRowChanged
        Try
            If NTSCInt(Convert.ToString(grvCemo.GetFocusedRowCellValue(Me.me_codcesp)).Trim) = 0 Then grvCemo.NTSMoveFirstColunn()
            AbilitaControllifuoriGriglia()
        Catch ex As Exception
            Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' The save only happens after ValidaLastControl and GctlControllaOutNotEqual succeed, and the
    ''' save flag passed to oCleprin is tlbFiscale.Down. An exception ends the function without a
    ''' Return, so it yields False.
    ''' </summary>
    Public Overridable Function Salva(ByVal bDelete As Boolean) As Boolean
        Try
            ValidaLastControl()
            If Not GctlControllaOutNotEqual() Then Return False
            If Not oCleprin.frmCemoSalva(bDelete, tlbFiscale.Down) Then Return False

            '----------------------------------
            'Inibisco controlli di testata
            If dsCemo.Tables("MOVCESP").Rows.Count > 0 Then
                GctlSetVisEnab(grvCemo, False)
                edCausale.Enabled = False
            Else

                GctlSetVisEnab(edCausale, False)
            End If
            Return True

        Catch ex As Exception
            Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Try
        End Try
    End Function
    Public Overridable Sub cmdCreaCesp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreaCesp.Click
        Dim Str As String
        Try

            ' Builds the parameter string for the child form as semicolon-separated fields led by
            ' "NUOV". The document date falls back to strDatreg when strDatdoc is empty, and both
            ' dates use dd/MM/yyyy. The total uses the absolute value, so a dTotIva of -1234.5
            ' gives "1,234.50" under an English-style culture. strAlfDoc is sent twice, and the
            ' string ends with a trailing semicolon.
            Str = "NUOV;" & oCleprin.lNumdoc.ToString & ";" & _
                  oCleprin.strAlfDoc & ";" & _
                  NTSCDate(IIf(oCleprin.strDatdoc <> "", oCleprin.strDatdoc, oCleprin.strDatreg)).ToString("dd/MM/yyyy") & ";" & _
                  oCleprin.nNumpro1.ToString & ";" & _
                  NTSCDate(oCleprin.strDatreg).ToString("dd/MM/yyyy") & ";" & _
                  oCleprin.nAnnpar.ToString & ";" & _
                  "0" & ";" & _
                  CStr(oCleprin.lContoCF) & ";" & _
                  "1" & ";" & _
                  Format(Math.Abs(oCleprin.dTotIva), "#,##0.00") & ";" & _
                  oCleprin.strAlfDoc & ";" & _
                  oCleprin.lCemoControp.ToString & ";"

            oMenu.RunChild("BSCEANCE", "CLSCEANCE", oApp.Tr(Me, 129040475658999821, "Anagrafica cespiti"), DittaCorrente, "", "", Nothing, Str, True, True)
        Catch ex As Exception
            Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub cmdTotali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTotali.Click
        Dim oJolly As CLE__CLDP
        Try
            ' Without a current row there is no code to pass, so the user gets a message and
            ' nothing is opened.
            If grvCemo.NTSGetCurrentDataRow Is Nothing Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 128455550657278000, "Posizionarsi su una riga di griglia contenente un cespite"))
                Exit Sub
            End If
            oJolly = New CLE__CLDP
            ' The current row's me_codcesp goes to FRMCETOVA in dPar1.
            oJolly.dPar1 = CLN__STD.NTSCInt(grvCemo.NTSGetCurrentDataRow!me_codcesp)
            oMenu.RunChild("SytaVan", "FRMCETOVA", "", DittaCorrente, "", "BNCETOVA", oJolly, "", True, True)

        Catch ex As Exception
            Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True straight away when no column has focus. On an exception it returns False, the
    ''' default, after GestError.
    ''' </summary>
    Public Overridable Function AbilitaControllifuoriGriglia() As Boolean
        Try
            If grvCemo.FocusedColumn Is Nothing Then Return True

            If dsCemo.Tables("MOVCESP").Rows.Count > 0 Then
                edCausale.Enabled = False
            End If
            ' Focusing the me_riga column itself leaves the bottom panel as it is.
            If grvCemo.FocusedColumn.Name <> "me_riga" Then
                ' A zero me_riga unbinds the form and resets the bottom fields to blank or "0"
                ' placeholders, and disables pnBottom. Any other value rebinds the controls and
                ' passes pnBottom to GctlSetVisEnab.
                If NTSCInt(Convert.ToString(grvCemo.GetFocusedRowCellValue(Me.me_riga)).Trim) = 0 Then
                    NTSFormClearDataBinding(Me)
                    pnBottom.Enabled = False
                    edDescr.Text = ""
                    edConto.Text = "0"
                    lbConto.Text = " "
                    edNumdoc.Text = "0"
                    edAlfdoc.Text = " "
                    edAnndoc.Text = "0"
                    edDatdoc.Text = ""
                    edNumpro.Text = "0"
                    edAlfprot.Text = " "
                Else
                    Bindcontrols()
                    GctlSetVisEnab(pnBottom, False)

                End If
            End If
            Return True
        Catch ex As Exception
            Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Try
        End Try
    End Function
End Class
