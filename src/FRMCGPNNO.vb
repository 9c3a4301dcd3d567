' Dialog that edits eight description lines and, when the company has module bit 33554432 set,
' also edits customs data (ISO customs code, customs code and two duty amounts) packed into the
' eighth description. Callers run Init before showing the form, so menu, application, company and
' designer controls exist before Load runs. Load then sets up the controls and unpacks edDescr8,
' and OK packs the customs fields back into it. bOk tells the caller whether the dialog closed
' through OK or Cancel.
Imports SytaVan.CLN__STD
Imports System.Windows.Forms
Imports SytaVan.CLE__STR.CLEStrumenti
Imports SytaVan.CLN__STR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid


Public Class FRMCGPNNO

#Region "Declare"
    ''' <summary>
    ''' Parameters the caller passes to Init, stored as given.
    ''' </summary>
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Only the OK and Cancel handlers set this before closing; any other way of closing leaves the
    ''' Boolean default, False.
    ''' </summary>
    Public bOk As Boolean
#End Region

#Region "Init"
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        ' An empty Ditta falls back to the application's company, and that company is the one
        ' whose module mask Load and OK check.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        GctlTipoDoc = ""

        '**********************************************************
        '** La InitializeComponent non deve essere inserita nella
        '** FRMCGPNNO_Load per evitare lo Stack-Overflow
        '** quando vado in "Modifica Controllo"
        '**********************************************************
        InitializeComponent()

        ' Read after InitializeComponent, so the designed size becomes the smallest size the user
        ' can shrink the form to.
        Me.MinimumSize = Me.Size
        Return True
    End Function
    Public Sub InitControls()
        ' Paired with the closing call that passes True; the catch does not rethrow, so that
        ' closing call also runs after an error.
        Me.InitControlsBeginEndInit(Me, False)
        Try
            ' Each description allows 40 characters.
            edDescr1.NTSSetParam(oMenu, oApp.Tr(Me, 128230022917693065, "Descrizione 1"), 40, True)
            edDescr2.NTSSetParam(oMenu, oApp.Tr(Me, 128230022917849238, "Descrizione 2"), 40, True)
            edDescr3.NTSSetParam(oMenu, oApp.Tr(Me, 128230022918005411, "Descrizione 3"), 40, True)
            edDescr4.NTSSetParam(oMenu, oApp.Tr(Me, 128230022918161584, "Descrizione 4"), 40, True)
            edDescr5.NTSSetParam(oMenu, oApp.Tr(Me, 128230022918317757, "Descrizione 5"), 40, True)
            edDescr6.NTSSetParam(oMenu, oApp.Tr(Me, 128230022918473930, "Descrizione 6"), 40, True)
            edDescr7.NTSSetParam(oMenu, oApp.Tr(Me, 128230022918630103, "Descrizione 7"), 40, True)
            edDescr8.NTSSetParam(oMenu, oApp.Tr(Me, 128230022918786276, "Descrizione 8"), 40, True)

            ' Customs code allows 6 characters and ISO code 3; the two duty fields use the
            ' application's amount format.
            edDogana.NTSSetParam(oMenu, oApp.Tr(Me, 130880905092516170, "Cod. Dogana"), 6)
            edIsoDogana.NTSSetParam(oMenu, oApp.Tr(Me, 130880905092828687, "Cod. ISO Dogana"), 3)
            edTdc.NTSSetParam(oMenu, oApp.Tr(Me, 130880905093141203, "Dazio TDC"), oApp.FormatImporti)
            edTde.NTSSetParam(oMenu, oApp.Tr(Me, 130880905093453720, "Dazio TDE"), oApp.FormatImporti)

            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim strErr As String
            strErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Me.InitControlsBeginEndInit(Me, True)
    End Sub
    Public Overridable Sub FRMCGPNNO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vArray() As String = Nothing
        Try
            InitControls()

            GctlSetRoules()
            GctlApplicaDefaultValue(False)
            ' Without bit 33554432 in the company's module mask, fmRsm is hidden and edDescr8
            ' stays a plain text line.
            If (oMenu.ModuliDittaDitt(DittaCorrente) And 33554432) <> 0 Then
                edDescr8.Visible = False
                GctlSetVisEnab(fmRsm, True)
                ' Example: ";IT;123456;1.5;2;" splits into six parts, the first one empty because
                ' of the leading separator, so parts 1 to 4 fill ISO code, code, TDC and TDE; a
                ' shorter text leaves the missing fields unchanged.
                vArray = Me.edDescr8.Text.Split(";"c)
                If vArray.Length > 1 Then
                    edIsoDogana.Text = vArray(1).Trim
                End If
                If vArray.Length > 2 Then
                    edDogana.Text = vArray(2).Trim
                End If
                If vArray.Length > 3 Then
                    ' The duty parts go through NTSCDec and back to text before they are shown.
                    edTdc.Text = NTSCDec(vArray(3).Trim).ToString
                End If
                If vArray.Length > 4 Then
                    edTde.Text = NTSCDec(vArray(4).Trim).ToString
                End If
            Else
                fmRsm.Visible = False
            End If

        Catch ex As Exception
            Dim strErr As String
            strErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Cancel leaves edDescr8 untouched and reports False.
            bOk = False
            Me.Close()
        Catch ex As Exception
            Dim strErr As String
            strErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            If (oMenu.ModuliDittaDitt(DittaCorrente) And 33554432) <> 0 Then
                ' Writes the layout that Load parses: ISO "IT", code "123456", TDC "1.5" and TDE
                ' "2" give ";IT;123456;1.5;2;". The codes are trimmed and the amounts are written
                ' as displayed.
                edDescr8.Text = ";" & Me.edIsoDogana.Text.Trim & ";" & Me.edDogana.Text.Trim & ";" & Me.edTdc.Text & ";" & Me.edTde.Text & ";"
            End If
            bOk = True
            Me.Close()
        Catch ex As Exception
            Dim strErr As String
            strErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region


End Class
