' A modal dialog where the user picks an accounting distinta, either by year, payment type and
' number or by presenting bank, and reports the outcome through bOk. The caller sets strChiamante
' and oClePrin, then calls Init, which builds the components. Load then fills the controls,
' applies defaults and syncs which of bank and number is editable. F5 opens a lookup for the
' number that is filtered by the selected year and payment type. OK checks the required fields
' before closing with bOk set to True.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient

Imports SytaVan.CLN__STD
Imports SytaVan.CLE__STD
Imports SytaVan.CLU__STR
Imports SytaVan.CLN__STR

Partial Public Class FRMCGSEDI
    Inherits FRM__CHIL

    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Read by the caller after the form closes: only cmdOk_Click sets it to True, and Load and
    ''' Annulla reset it to False.
    ''' </summary>
    Public bOk As Boolean = False
    ''' <summary>
    ''' Init and Load compare this to "VISSELRIB" and "VISSELDIS", so it must be assigned before
    ''' Init is called for the height check to see it.
    ''' </summary>
    Public strChiamante As String = ""
    Public oClePrin As CLECGPRIN

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        Me.oMenu = Menu
        Me.oApp = Me.oMenu.App
        oCallParams = Param
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        Me.GctlTipoDoc = ""
        Me.InitializeComponent()
        ' The form loses 80 pixels of height unless the caller is "VISSELRIB". Because
        ' strChiamante defaults to "", any caller that does not set it gets the shorter form.
        If strChiamante <> "VISSELRIB" Then
            Me.Height = Me.Height - 80
        End If

        ' Taken after the height adjustment, so the user cannot resize the form smaller than the
        ' size chosen for this caller.
        Me.MinimumSize = Me.Size

        Return True
    End Function

    Public Overridable Sub InitControls()
        Dim nInd As Integer
        Dim dt As DataTable
        Dim strErr As String
        Me.InitControlsBeginEndInit(Me, False)
        Try
            dt = New DataTable()
            ' Codes are stored as Integer, and Zoom passes the selected code as the payment-type
            ' filter for the lookup.
            dt.Columns.Add("cod", GetType(Integer))
            dt.Columns.Add("val", GetType(String))
            dt.Rows.Add("1", "Tratta")
            dt.Rows.Add("2", "R.B. o RIBA")
            dt.Rows.Add("3", "Rim.Diretta")
            dt.Rows.Add("4", "Contanti")
            dt.Rows.Add("5", "Accr.Bancario")
            dt.AcceptChanges()

            Me.cbTipopag.DataSource = dt
            Me.cbTipopag.DisplayMember = "val"
            Me.cbTipopag.ValueMember = "cod"

            Me.edAnno.NTSSetParam(Me.oMenu, oApp.Tr(Me, 128230023056530862, "Anno distinta"), "0")
            Me.cbTipopag.NTSSetParam(oApp.Tr(Me, 128230023056687035, "Tipo pagamento"))
            Me.edNumero.NTSSetParam(Me.oMenu, oApp.Tr(Me, 128230023056843208, "Numero distinta"), "0")

            Me.edDatScadDa.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129431265983623047, "Da data scadenza"), False)
            Me.edDatScadA.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129431266153623047, "A data scadenza"), False)
            Me.edBanca.NTSSetParamTabe(Me.oMenu, oApp.Tr(Me, 129996908059508876, "Banca di presentazione"), 62)
            Me.ckBanca.NtsSetParam(Me.oMenu, oApp.Tr(Me, 129996908306540547, "Seleziona da banca"), "S", "N")

            Me.edNumero.NTSForzaVisZoom = True

            Me.NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            strErr = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Me.InitControlsBeginEndInit(Me, True)
    End Sub


    Public Overridable Sub FRMCGSEDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strErr As String
        Try
            Me.InitControls()
            ' The default year is the current calendar year. GctlApplicaDefaultValue runs
            ' afterwards and may replace these values with configured defaults.
            Me.edAnno.Text = Date.Now.Year.ToString()
            Me.cbTipopag.SelectedValue = "2"
            Me.bOk = False

            Me.GctlSetRoules()
            Me.GctlApplicaDefaultValue(False)

            ' The "VISSELDIS" caller always works by number, so bank selection is switched off and
            ' hidden.
            If strChiamante = "VISSELDIS" Then
                Me.ckBanca.Checked = False
                Me.ckBanca.Visible = False
                Me.edBanca.Visible = False
            End If

            ' Called directly because the Checked assignment above raises no event when the value
            ' is unchanged, and the enabled state must be correct on first display.
            ckBanca_CheckedChanged(Me.ckBanca, Nothing)
        Catch ex As Exception
            strErr = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGSEDI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim CurControl As Control = Nothing
        Dim strErr As String
        Try
            ' Only a bare F5 is handled; Ctrl, Alt or Shift combinations are passed on. Setting
            ' Handled stops further processing of the key.
            If e.KeyCode = Keys.F5 And Not e.Control And Not e.Alt And Not e.Shift Then
                Me.Zoom()
                e.Handled = True
            End If
        Catch ex As Exception
            strErr = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim strErr As String

        Try
            If NTSCInt(Me.edAnno.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128094567896287817, "Impostare l'anno della distinta da aprire"))
                Exit Sub
            End If

            ' The number is mandatory only when selection is not by bank. For example, with
            ' ckBanca checked and edNumero empty, the year alone is enough to close with bOk =
            ' True.
            If Not Me.ckBanca.Checked Then
                If NTSCInt(Me.edNumero.Text) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128094568287555345, "Impostare il numero della distinta da aprire"))
                    Exit Sub
                End If
            End If

            Me.bOk = True
            Me.Close()
        Catch ex As Exception
            strErr = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Dim strErr As String
        Try
            Me.bOk = False
            Me.Close()
        Catch ex As Exception
            strErr = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub ckBanca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBanca.CheckedChanged
        Dim strErr As String
        Try

            ' Exactly one of bank and number stays editable. GctlSetVisEnab applies the configured
            ' rules to the control being enabled, while the other control is simply disabled.
            If Me.ckBanca.Checked Then
                Me.GctlSetVisEnab(Me.edBanca, False)
                Me.edNumero.Enabled = False
            Else
                Me.edBanca.Enabled = False
                Me.GctlSetVisEnab(Me.edNumero, False)
            End If
        Catch ex As Exception
            strErr = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub Zoom()
        Dim strErr As String
        Dim oActiveControl As Control
        Dim oParams As New CLE__PATB

        Try

            ' The control is captured before the lookup so that focus can be returned to it
            ' afterwards.
            oActiveControl = NTSFindControlFocused(Me)

            If oActiveControl Is Nothing Then Exit Sub


            If Me.edNumero.Focused Then


                ' Dereferences oClePrin, so the caller must assign it before F5 is pressed on the
                ' number. Otherwise the exception is caught and reported by GestError below.
                oParams.strCodPdc = Me.oClePrin.strPnint
                oParams.strTipo = Me.cbTipopag.SelectedValue
                oParams.nEscomp = NTSCInt(Me.edAnno.Text)
                oParams.lCommessa = 0


                Me.SetFastZoom(Me.edNumero.Text, oParams)

                NTSZOOM.strIn = Me.edNumero.Text
                NTSZOOM.ZoomStrIn("ZOOMDISTINTE", Me.DittaCorrente, oParams)

                ' The result is written back only when the lookup returned a different number, so
                ' the field is untouched when the user cancels or keeps the same value.
                If NTSZOOM.strIn <> Me.edNumero.Text Then
                    Me.edNumero.Text = NTSZOOM.strIn
                End If
            Else
                'zoom tradizionale
                Me.NTSCallStandardZoom()
            End If
            oActiveControl.Focus()

        Catch ex As Exception
            strErr = CLN__STD.GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
