' Partial form class deriving from FRM__CHIL that holds the state the form's methods share: a
' dataset with its binding sources, option flags and settings with their defaults,
' zero-initialised totals and counters, filter settings, and toolbar, grid-column and label
' controls. The constructor sets the Moduli values once the base form exists, and Dispose releases
' the component container before handing off to the base class.
Partial Public Class FRMCGPRIN
	Inherits FRM__CHIL

#Region "Members"

	Public Sub New()
		' The base constructor runs first, so the Moduli assignments below take effect over
		' anything set during base construction.
		MyBase.New()

		Moduli_P = 1
		ModuliExt_P = 1024
		ModuliSup_P = 0
		ModuliSupExt_P = 0
		ModuliPtn_P = 0               'ModuliPtn Normale
		ModuliPtnExt_P = 0            'ModuliPtn Esteso

	End Sub

#End Region


	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Owned components are released only on an explicit dispose (disposing True), while the
		' base call below runs in every case.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	''' <summary>
	''' May stay Nothing, which is why Dispose checks it before use.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Created with the form, so these data objects are never Nothing on first use.
	''' </summary>
	Public dsPrin As New DataSet
	Public dcPrin As New BindingSource
	Public dcIva As New BindingSource
	Public dttDitta As New DataTable
	''' <summary>
	''' Option defaults: both Int16 settings start at 2, and the two string flags start as "N" and
	''' "D".
	''' </summary>
	Public nDopoSalvaProponiNuovo As Int16 = 2
	Public nGiroAutomNewReg As Int16 = 2
	Public strVisNoteConto As String = "N"
	Public strDataPlafondProposta As String = "D"
	Public dFormTotdareval As Decimal = 0
	Public dFormTotavereval As Decimal = 0
	Public dFormImpostaVal As Decimal = 0
	Public bFirstReg As Boolean = True
	Public bProponiNumPartSuRiga As Boolean = False
	Public bApriZoomPartite As Boolean = True
	Public bApriZoomScadenze As Boolean = True
	Public bPartitaFattureDaDatdoc As Boolean = False
	Public nCausalePrecReg As Integer = 0
	Public bTestIntra As Boolean = True
	Public bIntrastat As Boolean = False
	Public bCespitiOld As Boolean = False
	Public bRitenuteOld As Boolean = False
	Public bDopoScadSalva As Boolean = True

	Public bFirstGriIvaEnter As Boolean = True

	Public bSelScadFase2 As Boolean = False
	''' <summary>
	''' These start at zero and are overwritten during use.
	''' </summary>
	Public lNumpro1Enter As Long = 0
	Public lNumpro2Enter As Long = 0
	Public lContoEnter As Long = 0
	Public lNumdocEnter As Int32 = 0

	Public bNuovoDaScad As Boolean = False

#Region "Filtri"
	''' <summary>
	''' Filter row limit defaults to 20.
	''' </summary>
	Public nFiltMaxRow As Int16 = 20
	Public dsFilt As New DataSet
	Public dcFilt As New BindingSource
#End Region

#Region "Autocommento"
	Public bInFormClosing As Boolean = False
	Public bContoCambiato As Boolean = False
	Public nUltContoZoom As Int32 = 0
#End Region

#Region "Controlli Maschera"

	''' <summary>
	''' WithEvents lets handlers in other parts of the class attach with Handles clauses and follow
	''' the field if it is reassigned.
	''' </summary>
	Public WithEvents NtsBarManager1 As NTSBarManager


	Public WithEvents tlbMain As NTSBar

	Public WithEvents tlbCancella As NTSBarButtonItem

	Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl

	Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl

	Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl

	Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

	Public WithEvents tlbGuida As NTSBarButtonItem

	Public WithEvents tlbEsci As NTSBarButtonItem

	Public WithEvents tlbImpostaStampante As NTSBarButtonItem

	Public WithEvents MI_ALIQIVA As NTSGridColumn

	Public WithEvents MI_TIPACQ As NTSGridColumn

	Public WithEvents MI_INDETR As NTSGridColumn

	Public WithEvents mi_codagr As NTSGridColumn

	Public WithEvents mi_flcee As NTSGridColumn

	Public WithEvents mi_flrsm1 As NTSGridColumn

	Public WithEvents mi_flrsm2 As NTSGridColumn

	Public WithEvents mi_mista As NTSGridColumn

	Public WithEvents mi_codforf As NTSGridColumn

	Public WithEvents mi_topagr As NTSGridColumn


	Public WithEvents pnDocumento As NTSPanel

	Public WithEvents lbEscomplabel As NTSLabel

	Public WithEvents lbDatreg As NTSLabel

	Public WithEvents lbCausalelabel As NTSLabel

	Public WithEvents lbCausale As NTSLabel

	Public WithEvents lbDitta As NTSLabel

	Public WithEvents cmdDescr As NTSButton

	Public WithEvents lbDescrlabel As NTSLabel

	Public WithEvents lbNumdoc As NTSLabel

#End Region

End Class
