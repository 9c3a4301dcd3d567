' Modal dialog for choosing a declaration year and number, with a lookup opened by F5. Init stores
' the menu, application and company and builds the controls, and InitEntity subscribes to the
' entity's remote events. On load the two edit boxes are filled from the public fields nAnnoDic
' and lNumeroDic, so these must be set before the form is shown. OK writes the edited values back
' into those fields and sets bOk True; Cancel sets bOk False, and the caller reads bOk and the
' fields after the form closes.
Imports System.Data.SqlClient
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports System.Drawing.Printing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports SytaVan.CLNFP__STD

Partial Public Class FRMCGDICH
    Inherits FRM__CHIL

    Public oCallParams As CLE__CLDP
    Public oClePrin As CLECGPRIN

    ''' <summary>
    ''' Result flag that starts False and is set True only by the OK button.
    ''' </summary>
    Public bOk As Boolean = False
    ''' <summary>
    ''' nAnnoDic and lNumeroDic seed the edit boxes on load and receive the edited values on OK;
    ''' nConto and strDatreg are used only as lookup filters in Zoom.
    ''' </summary>
    Public nAnnoDic As Integer
    Public lNumeroDic As Integer
    Public nConto As Integer
    Public strDatreg As String

    ''' <summary>
    ''' Zoom reads ds.Tables("MOVIVA"), so ds must hold that table before F5 is pressed in the
    ''' number field; otherwise the exception goes to GestError.
    ''' </summary>
    Public ds As DataSet = Nothing

    '----------------------------------------------------------------
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", _
                         Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        '----------------------------------------------------------------
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta falls back to the application's current company.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""

        ' The controls are built here, so the form is usable only after Init; MinimumSize is taken
        ' afterwards, making the designed size the smallest allowed.
        Me.InitializeComponent()

        Me.MinimumSize = Me.Size

        Return True

    End Function

    '----------------------------------------------------------------
    Public Overridable Sub InitEntity(ByRef clePrin As CLECGPRIN)
        '----------------------------------------------------------------
        oClePrin = clePrin

        'Handler eventi dell'Entity
        AddHandler oClePrin.RemoteEvent, AddressOf GestisciEventiEntity

    End Sub

    '----------------------------------------------------------------
    Overridable Sub InitControls()
        '----------------------------------------------------------------
        InitControlsBeginEndInit(Me, False)

        Try
            ' The year accepts 0 to 2099 and the number 0 to 999999999, consistent with the widths
            ' of 4 and 9 passed.
            Me.edDianno.NTSSetParam(oMenu, oApp.Tr(Me, 129457950913252579, "Anno dichiarazione"), "0", 4, 0, 2099)
            Me.edDinumero.NTSSetParam(oMenu, oApp.Tr(Me, 129457950913252580, "Numero dichiarazione"), "0", 9, 0, 999999999)
            Me.edDinumero.NTSForzaVisZoom = True

            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        ' Closes the begin/end init bracket outside the Try, so it runs even when setup throws.
        InitControlsBeginEndInit(Me, True)
    End Sub

    '#############################################################################################
    Public Overridable Sub FRMCGDICH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '#############################################################################################
        Try
            ' The values are shown before InitControls runs, e.g. nAnnoDic 2023 gives the text
            ' "2023".
            edDianno.Text = NTSCStr(nAnnoDic)
            edDinumero.Text = NTSCStr(lNumeroDic)

            InitControls()

            GctlSetRoules()
            GctlApplicaDefaultValue(False)

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub FRMCGDICH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim ctlFocus As Control = Nothing

        Try
            ' Only a bare F5 opens the lookup; with Ctrl, Alt or Shift held the key is ignored.
            If e.KeyCode = Keys.F5 And Not e.Control And Not e.Alt And Not e.Shift Then
                Me.Zoom()
                e.Handled = True
            End If
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    '################################################################################
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        '################################################################################
        Try
            bOk = False

            Me.Close()

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    '****************************************************************************************
    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        '****************************************************************************************
        Try
            ' The values are copied back before bOk is set, so a caller that sees bOk True reads
            ' the edited pair.
            Me.nAnnoDic = NTSCInt(Me.edDianno.Text)
            Me.lNumeroDic = NTSCInt(Me.edDinumero.Text)

            bOk = True

            Me.Close()

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    '#############################################################################################
    Public Overridable Sub Zoom()
        '#############################################################################################
        Dim ctlFocused As System.Windows.Forms.Control
        Dim PatbIntestazione As New CLE__PATB

        Try
            ctlFocused = NTSFindControlFocused(Me)
            ' With no focused control there is nothing to look up or refocus.
            If ctlFocused Is Nothing Then Exit Sub

            ' Only the number field gets the declaration lookup, and only when MOVIVA has rows;
            ' any other field uses the standard zoom.
            If Me.edDinumero.Focused Then

                If ds.Tables("MOVIVA").Rows.Count > 0 Then

                    With Me.edDinumero
                        SetFastZoom(.Text, PatbIntestazione)
                    End With

                    NTSZOOM.strIn = edDinumero.Text

                    ' The lookup is filtered by the year currently typed, the account and the
                    ' registration date.
                    PatbIntestazione.nAnnpar = NTSCInt(Me.edDianno.Text)
                    PatbIntestazione.lContoCF = Me.nConto
                    PatbIntestazione.strDatreg = strDatreg

                    NTSZOOM.ZoomStrIn("ZOOMDICHINT", DittaCorrente, PatbIntestazione)
                    ' Both boxes change only if the lookup returned a different number or year,
                    ' e.g. picking 15 of 2022 while 7/2023 is shown sets both.
                    If NTSZOOM.strIn <> edDinumero.Text Or _
                        NTSCStr(PatbIntestazione.nAnnpar) <> edDianno.Text Then

                        edDinumero.Text = NTSZOOM.strIn
                        edDianno.Text = NTSCStr(PatbIntestazione.nAnnpar)
                    End If

                End If

            Else

                NTSCallStandardZoom()

            End If

            ' Focus returns to the control that had it before the lookup.
            ctlFocused.Focus()

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

End Class
