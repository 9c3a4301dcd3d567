' Shows a grid of open items from the "SALDI" table and lets the user pick one to link to an
' accounting entry. The caller calls Init, fills ds, strTipork, dImporto and the two flags, then
' shows the form. Load binds the grid. Enter, double-click or OK all lead to cmdOk_Click, which
' checks the row's residual against dImporto according to strTipork. If the row passes, it copies
' the registration keys into the public fields and sets bOk. The caller reads bOk and those fields
' after the form closes.
#Region " Imports "

Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System
Imports System.Drawing
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__STD
Imports SytaVan.CLE__APP

#End Region

Public Class FRMCGHPRF
    Inherits SytaVan.FRM__CHIL

#Region " Dichiarazioni variabili "

    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Links the SALDI table to the grid, so the grid reads the rows through this source and not
    ''' from the table directly.
    ''' </summary>
    Public dc As New BindingSource
    ''' <summary>
    ''' Picks the rule cmdOk_Click applies: "N" and "I" have their own checks, "R" and "P" share
    ''' one, and only "R" and "N" return rt_progr.
    ''' </summary>
    Public strTipork As String = ""
    Public dImporto As Decimal = 0
    ''' <summary>
    ''' Must hold a "SALDI" table before the form loads, because Load and ActivatedFirst both read
    ''' it.
    ''' </summary>
    Public ds As DataSet = Nothing
    ''' <summary>
    ''' Result flag for the caller; only a row that passes every check in cmdOk_Click sets it to
    ''' True.
    ''' </summary>
    Public bOk As Boolean = False
    Public strDatreg As String = ""
    Public lNumreg As Integer = 0
    Public lRigareg As Integer = 0
    ''' <summary>
    ''' Stays 0 unless strTipork is "R" or "N".
    ''' </summary>
    Public lProgr As Integer = 0
    Public bIsregIva As Boolean = False
    Public bIsNotaCred As Boolean = False

#End Region

#Region " Init "

    ''' <summary>
    ''' Always returns True. An empty Ditta falls back to the application's current company.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, _
                         ByRef Param As CLE__CLDP, _
                         Optional ByVal Ditta As String = "", _
                         Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        'Inizializzazione dell'ID maschera
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        'Inizializzazione della Ditta Corrente
        If Ditta <> "" Then
            Me.DittaCorrente = Ditta
        Else
            Me.DittaCorrente = oApp.Ditta
        End If

        'Variabile Globale del Tipo Documento (numerico corrispondente)
        Me.GctlTipoDoc = ""

        'Inizializzazione dei componenti grafici
        InitializeComponent()
        ' Taken after InitializeComponent, so the window cannot be shrunk below its designed size.
        Me.MinimumSize = Me.Size

        NTSDisableEnterComeTab()

        Return True

    End Function

#End Region

#Region " InitControls "

    Public Overridable Sub InitControls()

        ' The closing call sits outside the Try, so it still runs if a setup step throws.
        InitControlsBeginEndInit(Me, False)
        Try

            grvZoom.NTSSetParam(oMenu, oApp.Tr(Me, 128230022897390575, "Griglia Zoom"))

            'Formattazoine della grglia Zoom
            grvZoom.NTSAllowDelete = False
            ' These settings make the grid read-only; the user can only select a row.
            grvZoom.NTSAllowUpdate = False
            grvZoom.NTSAllowInsert = False
            grvZoom.Enabled = False

            rx_datdoc.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022897546748, "Data documento"), True)
            rx_alfdoc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022897702921, "Serie documento"), SerieMaxLen)
            rx_numdoc.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022897859094, "Numero documento"), "0", 9)
            rx_netto.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022898015267, "Netto"), oApp.FormatImporti, 20)
            rx_residuo.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022898171440, "Importo residuo"), oApp.FormatImporti, 20)

            'Data registrazione
            rx_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022898327613, "Data registrazione"), False)
            rx_numreg.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022898483786, "Numero registrazione"), "0", 9)
            rx_rigareg.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022898639959, "Numero riga registrazione"), "0", 9)

            'Chiamata a script specifico della maschera
            Me.NTSScriptExec("InitControls", Me, Nothing)

        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub

    ''' <summary>
    ''' For type "N" with no rows the form closes at once, and bOk keeps the False set in Load.
    ''' </summary>
    Public Overridable Sub FRMCGHPRF_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst
        Try
            grZoom.Focus()
            ' And evaluates both sides, so the row count is read for every type; a missing ds or
            ' table throws here and goes to GestError.
            If strTipork = "N" And ds.Tables("SALDI").Rows.Count = 0 Then
                Me.Close()
            End If
        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub FRMCGHPRF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Inizializzazione dei controlli della maschera
            InitControls()

            dc.DataSource = ds.Tables("SALDI")
            ' Marks the loaded rows as unchanged before they are bound to the grid.
            ds.AcceptChanges()

            grZoom.DataSource = dc

            'Chiamata al posizionamento funzione sulla prima pagina 
            'e all'assegnamento dello stato dei bottoni
            Me.GctlSetRoules()

            ' Hides the net amount for payments/receipts; other types show it through
            ' GctlSetVisEnab.
            If strTipork = "I" Then
                rx_netto.Visible = False
            Else
                GctlSetVisEnab(Me.rx_netto, True)
            End If
            ' Resets the flag so closing the window without OK reports no selection.
            bOk = False
        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGHPRF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter confirms only when the grid has focus and holds rows; Handled stops the
                ' key from being processed further.
                If grvZoom.Focused And grvZoom.RowCount > 0 Then
                    e.Handled = True
                    cmdOk_Click(Me, Nothing)
                End If
            End If
        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grZoom_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grZoom.MouseDoubleClick
        Try
            ' Has no row check of its own; the empty-table guard in cmdOk_Click covers that case.
            cmdOk_Click(Me, Nothing)
        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " cmdOk_Click "

    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try

            'Se non sono presenti righe esce dalla funzione
            If ds.Tables("SALDI").Rows.Count = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128098989587956224, "Nella griglia non sono presenti righe da selezionare"))
                Exit Sub
            End If

            'ONLUS : Non posso selezionare piu' di una fattura con il totale del documento diverso
            'dal totale fattura
            If CLN__STD.NTSCDec(grvZoom.NTSGetCurrentDataRow()("rx_residuo")) <> dImporto And strTipork = "N" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128141088381045809, "E' possibile selezionare solo notule con totale documento uguale al totale fattura impostato nella registrazione contabile!"))
                Exit Sub
            End If

            'Pagamenti/Incassi: IMPORTO RESIDUO della fattura maggiore o uguale
            'all'importo della registrazione
            If strTipork = "I" Then
                ' For example, with dImporto 100, a residual of 80 is rejected and a residual of
                ' 120 is accepted.
                If CLN__STD.NTSCDec(grvZoom.NTSGetCurrentDataRow()("rx_residuo")) < dImporto Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128099753614084207, "E' possibile selezionare solo documenti con importo residuo superiore o uguale a quello indicato nella registrazione contabile"))
                    Exit Sub
                End If
            End If

            If strTipork = "R" Or strTipork = "P" Then
                ' Exact equality is required only for VAT registrations that are not credit notes;
                ' otherwise any residual passes.
                If CLN__STD.NTSCDec(grvZoom.NTSGetCurrentDataRow()("rx_residuo")) <> dImporto And bIsregIva = True And bIsNotaCred = False Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128141085890314541, "E' possibile selezionare solo documenti con importo uguale a quello indicato nella registrazione contabile"))
                    Exit Sub
                End If
            End If

            ' The values are parsed from the grid's display text, so they follow the column
            ' formatting.
            strDatreg = CLN__STD.NTSCStr(grvZoom.GetFocusedRowCellDisplayText("rx_datreg"))
            lNumreg = CLN__STD.NTSCInt(grvZoom.GetFocusedRowCellDisplayText("rx_numreg"))
            lRigareg = CLN__STD.NTSCInt(grvZoom.GetFocusedRowCellDisplayText("rx_rigareg"))

            If strTipork = "R" Or strTipork = "N" Then
                lProgr = CLN__STD.NTSCInt(grvZoom.NTSGetCurrentDataRow()("rt_progr"))
            Else
                lProgr = 0
            End If

            ' The flag is set before Close, so the caller sees True once the form is gone.
            bOk = True

            Me.Close()

        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " cmdAnnulla_Click "

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try

            ' Leaves the output fields as they are; the caller should rely on bOk.
            bOk = False
            Me.Close()

        Catch excp As Exception
            Dim strErr As String = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

End Class
