' Handles the header fields and account lookups of a registration form. Changing the fiscal-year
' choice, the custom year or the date resets edNumreg to "0". Pressing Enter in edNumreg then
' opens an existing registration or starts a new one through Apri. The zoom handlers choose the
' customer, supplier or other-account zoom from an account type and pass the code through a
' temporary Control. The handlers share oClePrin, dttDitta and the visibility of pnCorpo.
Option Strict Off
Option Explicit On

Imports System.Drawing.Design
Imports SytaVan.CORE
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__CLDP

Imports D = DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    ''' <summary>
    ''' While this panel is visible, Enter in edNumreg neither opens nor creates a registration.
    ''' </summary>
    Public WithEvents pnCorpo As SytaVan.NTSPanel
    ''' <summary>
    ''' Shows the TABESCO description returned for the fiscal year currently chosen.
    ''' </summary>
    Public WithEvents lbEscomp As SytaVan.NTSLabel

    ''' <summary>
    ''' The zoom type comes from oClePrin.strTipoContoCf: "C" uses the customer zoom, "F" the
    ''' supplier zoom, and anything else the generic one. An "OPEN" event opens the zoom read-only;
    ''' every other event type allows editing.
    ''' </summary>
    Public Overridable Sub edConto_NTSZoomGest(ByVal sender As Object, ByRef e As NTSEventArgs) Handles edConto.NTSZoomGest
        Dim oZoom As New CLE__CZOO
        Dim cLastFocus As New Control
        Dim strRitorno As String
        Dim bModifica As Boolean = True

        Try
            ' Commits any pending edit in the last focused control before edConto.Text is copied.
            ValidaLastControl()

            If e.TipoEvento = "OPEN" Then
                bModifica = False
            End If

            ' OpenChildGest takes a control, so a throwaway Control carries the current code.
            cLastFocus.Text = edConto.Text

            Select Case oClePrin.strTipoContoCf
                Case "C"
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAC", DittaCorrente, bModifica, Nothing)
                Case "F"
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAF", DittaCorrente, bModifica, Nothing)
                Case Else
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAS", DittaCorrente, bModifica, Nothing)
            End Select

            ' Marks the zoom as handled so it is not processed a second time.
            e.ZoomHandled = True

            edConto.Focus()

        Catch ex As Exception

            strRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' Works like the header zoom, but for the account in the focused grid row, and reads the type
    ''' from the an_tipo column of ANAGRA. For example, code 0 skips the lookup, so strTipo stays
    ''' "S" and the generic zoom opens.
    ''' </summary>
    Public Overridable Sub pn_conto_NTSZoomGest(ByVal sender As Object, ByRef e As NTSEventArgs) Handles pn_conto.NTSZoomGest
        Dim oZoom As New CLE__CZOO
        Dim cLastFocus As New Control
        Dim strRitorno As String
        Dim bModifica As Boolean = True

        Dim strTipo As String = "S"
        Dim dttMen As New DataTable


        Try

            ' A negative handle means no data row is focused, so there is no code to zoom on.
            If grvContr.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            ' Validates the cell first so that GetFocusedValue returns the value just typed.
            grvContr.NTSValidaCella("pn_conto")

            cLastFocus.Text = grvContr.GetFocusedValue.ToString

            If CLN__STD.NTSCInt(cLastFocus.Text) > 0 Then
                oMenu.ValCodiceDb(cLastFocus.Text, DittaCorrente, "ANAGRA", "N", "", dttMen, "", "", "")
                ' An unknown code leaves dttMen empty and keeps the default type "S".
                If dttMen.Rows.Count > 0 Then
                    strTipo = dttMen.Rows(0)("an_tipo").ToString
                End If
            End If

            If e.TipoEvento = "OPEN" Then
                bModifica = False
            End If

            Select Case strTipo
                Case "C"
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAC", DittaCorrente, bModifica, Nothing)
                Case "F"
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAF", DittaCorrente, bModifica, Nothing)
                Case Else
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAS", DittaCorrente, bModifica, Nothing)
            End Select

            e.ZoomHandled = True

            grContr.Focus()

        Catch ex As Exception

            strRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors pn_conto_NTSZoomGest for the counter-account column, using the same type lookup and
    ''' the same zoom choice.
    ''' </summary>
    Public Overridable Sub pn_controp_NTSZoomGest(ByVal sender As Object, ByRef e As NTSEventArgs) Handles pn_controp.NTSZoomGest
        Dim oZoom As New CLE__CZOO
        Dim cLastFocus As New Control
        Dim strRitorno As String
        Dim bModifica As Boolean = True

        Dim strTipo As String = "S"
        Dim dttMen As New DataTable

        Try

            If grvContr.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            grvContr.NTSValidaCella("pn_controp")

            cLastFocus.Text = grvContr.GetFocusedValue.ToString

            If CLN__STD.NTSCInt(cLastFocus.Text) > 0 Then
                oMenu.ValCodiceDb(cLastFocus.Text, DittaCorrente, "ANAGRA", "N", "", dttMen, "", "", "")
                If dttMen.Rows.Count > 0 Then
                    strTipo = dttMen.Rows(0)("an_tipo").ToString
                End If
            End If

            If e.TipoEvento = "OPEN" Then
                bModifica = False
            End If

            Select Case strTipo
                Case "C"
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAC", DittaCorrente, bModifica, Nothing)
                Case "F"
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAF", DittaCorrente, bModifica, Nothing)
                Case Else
                    NTSZOOM.OpenChildGest(cLastFocus, "ZOOMANAGRAS", DittaCorrente, bModifica, Nothing)
            End Select

            e.ZoomHandled = True

            grContr.Focus()

        Catch ex As Exception

            strRitorno = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' "A" shows edEsaltro, prefilled with the company's tb_escomp. "C" describes tb_escomp and any
    ''' other value describes tb_escompp; in both cases edEsaltro is hidden and set to "0".
    ''' </summary>
    Public Overridable Sub cbEscomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEscomp.SelectedIndexChanged

        Dim strRitorno As String = ""

        Dim dtdDataDis As Date = Nothing

        Try

            If cbEscomp.SelectedValue.ToString = "A" Then
                edEsaltro.Visible = True
                edEsaltro.Text = dttDitta.Rows(0)("tb_escomp").ToString
                'Controllo sempre con la ditta perchè vengono forse modificati i dati.
                If Not CLN__STD.NTSCInt(edEsaltro.Text) = 0 Then
                    oMenu.ValCodiceDb(edEsaltro.Text, DittaCorrente, "TABESCO", "N", strRitorno, Nothing, "", "", "")
                End If

                ' When the year code is 0 the lookup is skipped, so the label is cleared to an
                ' empty string.
                lbEscomp.Text = strRitorno
            Else
                edEsaltro.Visible = False
                edEsaltro.Text = "0"

                ' With no company row, strRitorno stays empty and the label is blanked.
                If dttDitta.Rows.Count > 0 Then
                    If cbEscomp.SelectedValue.ToString = "C" Then
                        oMenu.ValCodiceDb(dttDitta.Rows(0)("tb_escomp").ToString, DittaCorrente, "TABESCO", "N", strRitorno, Nothing, "", "", "")
                    Else
                        oMenu.ValCodiceDb(dttDitta.Rows(0)("tb_escompp").ToString, DittaCorrente, "TABESCO", "N", strRitorno, Nothing, "", "", "")
                    End If
                End If


                lbEscomp.Text = strRitorno

            End If

            ' The number is zeroed only when no registration is open or being created, so a loaded
            ' registration keeps its number.
            If Not oClePrin.bOpen And Not oClePrin.bNew Then
                edNumreg.Text = "0"
            End If

        Catch ex As Exception
            Dim strErrorResult As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' A rejected year restores the previous non-zero value, or else the company's tb_escomp. The
    ''' label is updated only when the year is accepted.
    ''' </summary>
    Public Overridable Sub edEsaltro_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edEsaltro.Validated
        Dim strRitorno As String = ""

        Try

            ' The event can fire before oClePrin exists, or while the field is hidden under
            ' options "C" or "P".
            If oClePrin Is Nothing Then
                Exit Sub
            End If

            If Not edEsaltro.Visible Then
                Exit Sub
            End If


            If Not oClePrin.ValidaEsComp(CLN__STD.NTSCInt(edEsaltro.Text), strRitorno) Then
                If CLN__STD.NTSCInt(NTSCStr(edEsaltro.OldEditValue)) <> 0 Then
                    edEsaltro.Text = NTSCStr(edEsaltro.OldEditValue)
                Else
                    edEsaltro.Text = NTSCStr(oClePrin.dttDitta.Rows(0)("tb_escomp"))
                End If

            Else
                lbEscomp.Text = strRitorno

            End If

            ' Zeroed on every validation, so the next Enter in edNumreg creates a registration
            ' instead of opening one.
            edNumreg.Text = "0"


        Catch ex As Exception

            Dim strErrorResult As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Wired to Leave, not Validated. Any difference from OldEditValue, for example a new date
    ''' typed over the old one, zeroes the registration number.
    ''' </summary>
    Public Overridable Sub edDatreg_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDatreg.Leave
        Try

            If Not edDatreg.Text = edDatreg.OldEditValue.ToString Then
                edNumreg.Text = "0"
            End If


        Catch ex As Exception

            Dim strErrorResult As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Both conditions are checked in turn on Enter: a positive number with Apri enabled opens that
    ''' registration, and a number of 0 with Nuovo enabled starts a new one.
    ''' </summary>
    Public Overridable Sub edNumreg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edNumreg.KeyDown

        Try
            ' Cleared on every key press, so Apri always runs here with the flag off.
            bNuovoDaScad = False

            If e.KeyCode = Keys.Enter Then


                If CLN__STD.NTSCInt(edNumreg.Text) > 0 And tlbApri.Enabled And Not pnCorpo.Visible Then
                    Apri(False)
                    NTSKeyDownEnterNotEmulateTabNow()

                End If

                If CLN__STD.NTSCInt(edNumreg.Text) = 0 And tlbNuovo.Enabled And Not pnCorpo.Visible Then
                    ' edCausale is disabled before a new registration is created.
                    GctlSetVisEnab(edCausale, False)
                    Apri(True)
                    NTSKeyDownEnterNotEmulateTabNow()

                End If
            End If

        Catch ex As Exception
            Dim strError As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The cursor is reset even when Apri throws.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
