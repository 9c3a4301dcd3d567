' Declares a child form derived from SytaVan.FRM__CHIL with toolbar buttons, panels, a group box,
' labels, a button, and numeric, date and string text boxes. It also holds a DataSet, a
' BindingSource and objects of types CLECGPRIN and CLE__CLDP. No logic appears here. The
' WithEvents fields let Handles clauses in the class react to the controls, and dcCemo is
' available for data binding.
Partial Public Class FRMCGCEMO
    Inherits SytaVan.FRM__CHIL

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Only chains to the base form constructor, so every control field below stays Nothing
        ' until something assigns it.
        MyBase.New()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, where disposing is True, and
        ' only when the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, after the components, so the form's own resources are
        ' always freed.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; reassigning a field moves its
    ''' handlers to the new control.
    ''' </summary>
    Public WithEvents tlbMain As SytaVan.NTSBar
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents tlbNuovo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbSalva As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRipristina As SytaVan.NTSBarButtonItem
    Public WithEvents tlbCancella As SytaVan.NTSBarButtonItem
    Public WithEvents tlbZoom As SytaVan.NTSBarButtonItem
    Public WithEvents tlbFiscale As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbCivilistico As SytaVan.NTSBarButtonItem
    Public WithEvents pnBottom As SytaVan.NTSPanel
    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents pnGrid As SytaVan.NTSPanel
    Public WithEvents fmEstremireg As SytaVan.NTSGroupBox
    Public WithEvents pnCausale As SytaVan.NTSPanel
    Public WithEvents lbCausale As SytaVan.NTSLabel
    Public WithEvents lbCausalelabel As SytaVan.NTSLabel
    Public WithEvents edCausale As SytaVan.NTSTextBoxNum
    Public WithEvents edTotimpCg As SytaVan.NTSTextBoxNum
    Public WithEvents lbTotimpCg As SytaVan.NTSLabel
    Public WithEvents cmdCreaCesp As SytaVan.NTSButton
    Public WithEvents lbDatregpn As SytaVan.NTSLabel
    Public WithEvents edDatregpn As SytaVan.NTSTextBoxData
    Public WithEvents lbNumregpn As SytaVan.NTSLabel
    Public WithEvents edRigaregpn As SytaVan.NTSTextBoxNum
    Public WithEvents edNumregpn As SytaVan.NTSTextBoxNum
    Public WithEvents lbNumdoc As SytaVan.NTSLabel
    Public WithEvents lbConto As SytaVan.NTSTextBoxStr
    Public WithEvents lbContoLabel As SytaVan.NTSLabel
    Public WithEvents edNumpro As SytaVan.NTSTextBoxNum
    Public WithEvents edNumdoc As SytaVan.NTSTextBoxNum
#End Region

    ''' <summary>
    ''' These three fields start as Nothing, so code that uses them must run after they are
    ''' assigned.
    ''' </summary>
    Public oCleprin As CLECGPRIN
    Public dsCemo As DataSet
    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Created with the instance, unlike the three fields above, so it is already available at
    ''' construction.
    ''' </summary>
    Public dcCemo As BindingSource = New BindingSource


End Class
