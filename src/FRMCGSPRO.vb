' A modal-style child form where the caller supplies parameters and then reads bOk to learn
' whether the user confirmed the values entered in edAnnoIva, edNumereg, edSerie, cbTiporeg and
' edNumprot. Init must run first: it stores the menu and application objects, chooses
' DittaCorrente and builds the designer controls. The Load event then configures the controls
' through InitControls, presets edAnnoIva and applies control rules and defaults. cmdOk and
' cmdAnnulla only set bOk and close the form, and edSerie's Validated handler normalises the
' series text.
Option Strict Off
Option Explicit On

Imports System.Windows
Imports System.Windows.Forms
Imports SytaVan.CLN__STD
Imports System.Math
Imports System.io
Imports System.Data
Imports System.reflection.Assembly
Imports System.activator
Imports System.Security.Cryptography

Partial Public Class FRMCGSPRO
    Inherits FRM__CHIL

    ''' <summary>
    ''' Holds the Param object passed to Init.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Set to True by cmdOk and False by cmdAnnulla just before Close, so after the form closes the
    ''' caller can tell which button was used; it stays at its default False if the form is closed
    ''' any other way.
    ''' </summary>
    Public bOk As Boolean
    
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", _
                         Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App

        oCallParams = Param

        ' An empty Ditta, which is the default, falls back to the application's Ditta.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""

        'CALL SEQUENZIALE DI INIT DEI CONTROLLI UI
        InitializeComponent()

        ' Set after InitializeComponent so the form can never be resized smaller than its designed
        ' size.
        MinimumSize = Size

        Return True
    End Function
    Public Overridable Sub InitControls()
        Dim ErrCLN As String

        'proprieta' generali del form
        InitControlsBeginEndInit(Me, False)
        Try


            ' The combo stores the one-letter "cod" as its value and shows "val"; AcceptChanges
            ' leaves the five rows in the unchanged state.
            Dim dt As New DataTable
            dt.Columns.Add("cod", GetType(String))
            dt.Columns.Add("val", GetType(String))
            dt.Rows.Add(New Object() {"A", "Acquisti"})
            dt.Rows.Add(New Object() {"V", "Vendite"})
            dt.Rows.Add(New Object() {"T", "Acq.Sospens."})
            dt.Rows.Add(New Object() {"S", "Vend. Sospens."})
            dt.Rows.Add(New Object() {"C", "Corrispettivi"})
            dt.AcceptChanges()

            cbTiporeg.DataSource = dt
            cbTiporeg.DisplayMember = "val"
            cbTiporeg.ValueMember = "cod"
            ' Accepts only 1900 to 2099 for edAnnoIva and 0 to 999 for edNumereg.
            edAnnoIva.NTSSetParam(oMenu, oApp.Tr(Me, 128659382166718750, "Anno IVA"), "0", 4, 1900, 2099)
            edNumereg.NTSSetParam(oMenu, oApp.Tr(Me, 128230023057311727, "Numero registro IVA"), "0", 3, 0, 999)
            edSerie.NTSSetParam(oMenu, oApp.Tr(Me, 128230023057467900, "Serie protocollo"), CLN__STD.SerieMaxLen, False)
            cbTiporeg.NTSSetParam(oApp.Tr(Me, 128230023057624073, "Tipo registro IVA"))
            edNumprot.NTSSetParam(oMenu, oApp.Tr(Me, 128230023057780246, "Numero protocollo"), "0")

            ' The script hook runs only after every control above has been configured.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            ' Errors are reported rather than rethrown, and since the closing
            ' InitControlsBeginEndInit call sits after the Try block, it still runs.
            ErrCLN = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

    Public Overridable Sub FRMCGSPRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ErrCLN As String


        Try


            'inizializzazione dei controlli
            InitControls()

            ' Set after InitControls, once the field's 1900 to 2099 range is in place, and before
            ' the rules and default values are applied.
            edAnnoIva.Text = Date.Now.Year.ToString

            'set delle regole per i controlli
            Me.GctlSetRoules()

            Me.GctlApplicaDefaultValue(False)

        Catch ex As Exception
            ErrCLN = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try


            bOk = True
            Me.Close()

        Catch ex As Exception
            Dim ErrCLN As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try


            bOk = False
            Me.Close()

        Catch ex As Exception
            Dim ErrCLN As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edSerie_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edSerie.Validated
        'Unificazione del database: modifica della lunghezza della serie  (Possibili crash gestionali)
        Dim NewSerie As String = ""

        Try

            ' TestSerieMaxLen returns the series adjusted to the allowed length, and the control
            ' is only rewritten when that result differs from what the user typed.
            NewSerie = CLN__STD.TestSerieMaxLen(edSerie.Text, False)
            'Se il valore restituito dalla funzione è diverso da quello originale allora lo riporta sul controllo
            If NewSerie <> edSerie.Text Then
                edSerie.Text = NewSerie
            End If

        Catch ex As Exception
            Dim ErrCLN As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


End Class
