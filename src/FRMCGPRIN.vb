' Declares one part of a child form derived from SytaVan.FRM__CHIL: public, event-bound fields for
' its text boxes, labels, panels, a group box and buttons. No initializers or layout are given
' here, so each field holds Nothing until other code assigns an instance to it.
Imports SytaVan.CLN__STD
Imports SytaVan.CLNConstsGen


Partial Public Class FRMCGPRIN

    Inherits SytaVan.FRM__CHIL
    ''' <summary>
    ''' WithEvents lets methods elsewhere in this partial class attach to these objects' events
    ''' through Handles clauses. Assigning a new instance to a field detaches those handlers from
    ''' the old object and attaches them to the new one.
    ''' </summary>
    Public WithEvents edDatdoc As SytaVan.NTSTextBoxData
    Public WithEvents edNumdoc As SytaVan.NTSTextBoxNum
    Public WithEvents edAlfdoc As SytaVan.NTSTextBoxStr
    Public WithEvents lbDatdoc As SytaVan.NTSLabel
    Public WithEvents edValuta As SytaVan.NTSTextBoxNum
    Public WithEvents lbValutalabel As SytaVan.NTSLabel
    Public WithEvents lbCambio As SytaVan.NTSLabel
    Public WithEvents edCambio As SytaVan.NTSTextBoxNum
    Public WithEvents lbValuta As SytaVan.NTSLabel
    Public WithEvents pnFisso As SytaVan.NTSPanel
    Public WithEvents pnTestata As SytaVan.NTSPanel
    Public WithEvents pnPiede As SytaVan.NTSPanel
    Public WithEvents fmIVA As SytaVan.NTSGroupBox
    Public WithEvents lbRegiva1 As SytaVan.NTSLabel
    Public WithEvents lbRegiva1label As SytaVan.NTSLabel
    Public WithEvents lbProt2 As SytaVan.NTSLabel
    Public WithEvents edRegiva2 As SytaVan.NTSTextBoxNum
    Public WithEvents lbRegiva2 As SytaVan.NTSLabel
    Public WithEvents lbRegiva2label As SytaVan.NTSLabel
    Public WithEvents edNumpro1 As SytaVan.NTSTextBoxNum
    Public WithEvents edAlfpro1 As SytaVan.NTSTextBoxStr
    Public WithEvents lbProt1 As SytaVan.NTSLabel
    Public WithEvents edRegiva1 As SytaVan.NTSTextBoxNum
    Public WithEvents edNumpro2 As SytaVan.NTSTextBoxNum
    Public WithEvents edAlfpro2 As SytaVan.NTSTextBoxStr
    Public WithEvents lbClifornlabel As SytaVan.NTSLabel
    Public WithEvents edTotdocv As SytaVan.NTSTextBoxNum
    Public WithEvents lbTotdoc As SytaVan.NTSLabel
    Public WithEvents edTotdoc As SytaVan.NTSTextBoxNum
    Public WithEvents lbConto As SytaVan.NTSLabel
    Public WithEvents edConto As SytaVan.NTSTextBoxNum
    ''' <summary>
    ''' Public visibility lets any code holding a reference to the form read or replace these
    ''' fields, not only the form itself. A replacement takes over the Handles-based handlers as
    ''' described above.
    ''' </summary>
    Public WithEvents NtsPanel1 As SytaVan.NTSPanel
    Public WithEvents edDtcomIva As SytaVan.NTSTextBoxData
    Public WithEvents NtsLabel5 As SytaVan.NTSLabel
    Public WithEvents edDtcomPlaf As SytaVan.NTSTextBoxData
    Public WithEvents edAnnpar As SytaVan.NTSTextBoxNum
    Public WithEvents NtsLabel6 As SytaVan.NTSLabel
    Public WithEvents edNumpar As SytaVan.NTSTextBoxNum
    Public WithEvents edAlfpar As SytaVan.NTSTextBoxStr
    Public WithEvents edTotDare As SytaVan.NTSTextBoxNum
    Public WithEvents lbHelp As SytaVan.NTSLabel
    ''' <summary>
    ''' If a button field is still Nothing, a Handles handler on it has nothing to listen to, so its
    ''' click events cannot reach that handler.
    ''' </summary>
    Public WithEvents cmdProfRitCesp As SytaVan.NTSButton
    Public WithEvents cmdPartitario As SytaVan.NTSButton
    Public WithEvents cmdCa As SytaVan.NTSButton
    Public WithEvents cmdScadenze As SytaVan.NTSButton
    Public WithEvents lbSaldolabel As SytaVan.NTSLabel
    Public WithEvents edSaldo As SytaVan.NTSTextBoxNum
    Public WithEvents edTotiva As SytaVan.NTSTextBoxNum
    Public WithEvents edTotimp As SytaVan.NTSTextBoxNum


End Class
