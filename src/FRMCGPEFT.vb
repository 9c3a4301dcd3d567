' Declares the state and controls of a form class derived from FRM__CHIL, with no logic of its
' own. It holds a CLE__CLDP, a CLECGPRIN instance, a DataSet and a Boolean flag, and it declares
' labels, one combo box, numeric and string text boxes, a tab control with two tab pages, and two
' panels.
Imports SytaVan.CLN__STD
Imports SytaVan.CLSCGPRIN
Imports System.Data.SqlClient
Partial Public Class FRMCGPEFT
  Inherits FRM__CHIL

  ''' <summary>
  ''' These four fields are public, so code outside the class can read or assign them directly.
  ''' </summary>
  Public oCallParams As CLE__CLDP
  Public oclePrin As CLECGPRIN
  Public ds As DataSet
  Public bIsFattura As Boolean

  ''' <summary>
  ''' WithEvents lets methods of this class bind to these controls' events through Handles clauses.
  ''' </summary>
  Public WithEvents lbContoLabel As NTSLabel
  Public WithEvents lbConto As NTSLabel
  Public WithEvents lbDesconto As NTSLabel
  Public WithEvents lb7tipoLabel As NTSLabel
  Public WithEvents cb7tipo As NTSComboBox
  Public WithEvents lbProgrLabel As NTSLabel
  Public WithEvents lbProgr As NTSLabel
  Public WithEvents lbCodtpcoLabel As NTSLabel
  Public WithEvents edCodtpco As SytaVan.NTSTextBoxNum
  Public WithEvents lbDescodtpco As NTSLabel
  Public WithEvents lbPartitaLabel As NTSLabel
  Public WithEvents lbNumpar As NTSLabel
  Public WithEvents lbAlfpar As NTSLabel
  Public WithEvents lbAnnparLabel As NTSLabel
  Public WithEvents lbAnnpar As NTSLabel
  Public WithEvents lbFatturaLabel As NTSLabel
  Public WithEvents lbNumdoc As NTSLabel
  Public WithEvents lbAlfdoc As NTSLabel
  Public WithEvents lbDatdocLabel As NTSLabel
  Public WithEvents lbDatdoc As NTSLabel
  Public WithEvents lb7annocLabel As NTSLabel
  Public WithEvents ed7annoc As SytaVan.NTSTextBoxNum
  Public WithEvents lb7cdtriLabel As NTSLabel
  Public WithEvents ed7cdtri As SytaVan.NTSTextBoxStr
  Public WithEvents lb7Cdtri As NTSLabel
  Public WithEvents tsPeft As SytaVan.NTSTabControl
  Public WithEvents NtsTabPage1 As SytaVan.NTSTabPage
  Public WithEvents pnCalcolo As SytaVan.NTSPanel
  Public WithEvents NtsTabPage2 As SytaVan.NTSTabPage
  Public WithEvents pnAltrimporti As SytaVan.NTSPanel
  Public WithEvents edPrperriteper As SytaVan.NTSTextBoxNum
  Public WithEvents edPrperritedit As SytaVan.NTSTextBoxNum
  Public WithEvents ed7alicom As SytaVan.NTSTextBoxNum
  Public WithEvents edPrpercomp As SytaVan.NTSTextBoxNum
  Public WithEvents edPerrite As SytaVan.NTSTextBoxNum
  Public WithEvents edPercomp As SytaVan.NTSTextBoxNum
  Public WithEvents lbPrperriteper As NTSLabel
  Public WithEvents lbPrperritedit As NTSLabel
  Public WithEvents lb7alicom As NTSLabel

  ''' <summary>
  ''' Container type for components, which can be disposed together through it.
  ''' </summary>
  Private components As System.ComponentModel.IContainer

End Class
