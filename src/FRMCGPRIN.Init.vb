' Sets up the form: it stores the menu, application and call parameters, chooses the current
' company, builds the controls, then creates and initializes the business entity. It returns True
' only when the entity is created and its own Init succeeds; each early Exit Function returns
' False, the Boolean default.
Option Strict Off
Option Explicit On

Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__GRID

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

#Region "[VARIABILI]"
    '------------------------------
    'Dichiarazioni delle entity
    Public oCallParams As CLE__CLDP
    '------------------------------
#End Region
#Region "[FUNZIONI]"
    '------------------------------
    'Inizializzazione
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        ' The application object is taken from the menu, so Menu must not be Nothing.
        oApp = oMenu.App
        oCallParams = Param

        'Setto la ditta con quella passata dal menù se esiste, altrimenti quella aziendale
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        'Tipo Documento
        GctlTipoDoc = ""

        InitializeComponent()
        ' The designed size becomes the minimum, so the form cannot shrink below its layout.
        MinimumSize = Size

        Dim sHandMsg As String = "", oDll As Object = Nothing

        If Not NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNCGPRIN", "BECGPRIN", oDll, sHandMsg, False, "", "") Then
            oApp.MsgBoxErr(oApp.Tr(Me, 127965883461875000, "ERRORE in fase di creazione Entity:" & vbCrLf & "|" & sHandMsg & "|"))
            Exit Function
        Else
            'Imposto gli oggetti dell'entity
            oClePrin = oDll

            bRemoting = Menu.Remoting("BNCGPRIN", strRemoteServer, strRemotePort)
            ' The handler is attached before the entity's Init, so any event raised during
            ' initialization reaches the form.
            AddHandler oClePrin.RemoteEvent, AddressOf GestisciEventiEntity
            If Not oClePrin.Init(oApp, oScript, oMenu.oCleComm, "", bRemoting, strRemoteServer, strRemotePort) Then
                Exit Function
            End If
        End If

        Return True
    End Function
#End Region
End Class
