' Takes the event strings raised by the entity behind this journal-entry form and copies the
' values they carry into the form's controls. GestisciEventiEntity splits each string into tagged
' segments and, by tag, fills text boxes, presses the currency toolbar button, fills the balance
' field, moves grid focus or hands the whole event to GestisciEventiEntityModali. The balance
' segment depends on nVisSaldoConto and oClePrin. The six Moduli fields are reached from outside
' only through read-only properties.
Imports System.Data.SqlClient
Imports SytaVan.CLN__STD
Imports SytaVan.CLU_STRINGLIB
Imports SytaVan.CLU__SQLENV

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL
    ''' <summary>
    ''' Backing field for the read-only Moduli property. This partial class only reads it.
    ''' </summary>
    Private Moduli_P As Integer
    Private ModuliExt_P As Integer
    Private ModuliSup_P As Integer
    Private ModuliSupExt_P As Integer
    Private ModuliPtn_P As Integer
    Private ModuliPtnExt_P As Integer
    ''' <summary>
    ''' Entity object used for CALCSALDO: its strTipoContoCf picks the case and its
    ''' CalcolaSaldoAttuale gives the balance shown.
    ''' </summary>
    Public oClePrin As CLECGPRIN
    ''' <summary>
    ''' Balance display mode for CALCSALDO. 1 always calculates, 2 calculates only for account type
    ''' "F" or "C", and any other value writes "0".
    ''' </summary>
    Public nVisSaldoConto As Integer

#Region " Controlli Automatici "
    Public WithEvents edCausale As NTSTextBoxNum
    Public WithEvents lbFiltCauc As SytaVan.NTSLabel
    Public WithEvents edFiltConto As SytaVan.NTSTextBoxNum
    Public WithEvents lbFiltDate As SytaVan.NTSLabel
    Public WithEvents edFiltDataDa As SytaVan.NTSTextBoxData
    Public WithEvents edFiltCauc As SytaVan.NTSTextBoxNum
    Public WithEvents cbFiltTipo As SytaVan.NTSComboBox
    Public WithEvents edFiltDataA As SytaVan.NTSTextBoxData
#End Region
    ''' <summary>
    ''' Return the backing fields unchanged and have no setters, so callers cannot change these
    ''' values through the properties.
    ''' </summary>
    Public ReadOnly Property Moduli() As Integer
        Get
            Return Moduli_P
        End Get
    End Property
    Public ReadOnly Property ModuliExt() As Integer
        Get
            Return ModuliExt_P
        End Get
    End Property
    Public ReadOnly Property ModuliSup() As Integer
        Get
            Return ModuliSup_P
        End Get
    End Property
    Public ReadOnly Property ModuliSupExt() As Integer
        Get
            Return ModuliSupExt_P
        End Get
    End Property
    Public ReadOnly Property ModuliPtn() As Integer
        Get
            Return ModuliPtn_P
        End Get
    End Property
    Public ReadOnly Property ModuliPtnExt() As Integer
        Get
            Return ModuliPtnExt_P
        End Get
    End Property

#Region " Controlli Manuali "
    Public WithEvents tlbZoomSottocontiCliFor As NTSBarMenuItem
    Public WithEvents tlbZoomCodiciIvaCliFor As NTSBarMenuItem
    Public WithEvents xx_rsmvidim As NTSGridColumn  'sommare l'importo della vendita effettuata immediata
    Public WithEvents xx_rsmdtvidim As NTSGridColumn 'data documento

    Public WithEvents tlbChiudiSaldo As SytaVan.NTSBarMenuItem
    Public WithEvents cmdDich As NTSButton
    Public WithEvents mi_nospes As NTSGridColumn
    Public WithEvents lbNota As SytaVan.NTSLabel
#End Region

    ''' <summary>
    ''' Segments are handled in the order they arrive, so a later tag overwrites an earlier one for
    ''' the same box. TOTDOCNEW and TOTALEDOC both write edTotdoc. Example:
    ''' "CAUSALE_N:12|CONTO__CF:300" sets edCausale to "12" and edConto to "300".
    ''' </summary>
    Public Overrides Sub GestisciEventiEntity(ByVal sender As System.Object, ByRef e As NTSEventArgs)  'Inizio GESTEVENTI
        Dim CampiEventi() As String, cont As Integer, i As Integer, oExc As Exception, StrErr As String, nRigaFocW As Integer, strTmp As String
        '### ATTENZIONE nei buoni scarico gli eventi ALFPROT_1 e 2 sono ALFDOC_1 e 2
        '***Chiamata alla BASE
        If IsMyThrowRemoteEvent() = False Then Exit Sub
        ' The base handler runs before any segment is parsed, and only when IsMyThrowRemoteEvent
        ' allows it.
        MyBase.GestisciEventiEntity(sender, e)
        Try
            ' A string shorter than the 10-character tag holds no complete tag, so nothing is
            ' parsed.
            If e.TipoEvento.Length < 10 Then Exit Sub
            CampiEventi = e.TipoEvento.Split("|"c)
            For cont = 0 To CampiEventi.Length - 1
                ' The first 10 characters, colon included, are the tag and the rest is the value.
                ' A segment shorter than 10 characters makes Substring throw, which stops the loop
                ' and goes to the Catch.
                strTmp = CampiEventi(cont).Substring(0, 10)
                If strTmp = "ALFPROT_1:" Then
                    ' A value of "§" copies whatever edAlfdoc holds when this segment is reached.
                    ' An ALFDOCNEW later in the same string therefore does not reach the protocol
                    ' box.
                    edAlfpro1.Text = IIf(CampiEventi(cont).Substring(10) = "§", edAlfdoc.Text, CampiEventi(cont).Substring(10)).ToString()
                ElseIf strTmp = "ALFPROT_2:" Then
                    edAlfpro2.Text = IIf(CampiEventi(cont).Substring(10) = "§", edAlfdoc.Text, CampiEventi(cont).Substring(10)).ToString()
                ElseIf strTmp = "CAUSALE_N:" Then
                    edCausale.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "CONTO__CF:" Then
                    edConto.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "TOTDOCNEW:" Then
                    edTotdoc.Text = CampiEventi(cont).Substring(10) 'era Dal manager Solo Ibrido
                ElseIf strTmp = "NUMDOCNEW:" Then
                    edNumdoc.Text = CampiEventi(cont).Substring(10) 'era Dal manager Solo Ibrido
                ElseIf strTmp = "ALFDOCNEW:" Then
                    edAlfdoc.Text = CampiEventi(cont).Substring(10) 'era Dal manager Solo Ibrido
                ElseIf strTmp = "DATDOCNEW:" Then
                    edDatdoc.Text = CampiEventi(cont).Substring(10)  'era Dal manager Solo Ibrido
                ElseIf strTmp = "ALFPARNEW:" Then
                    edAlfpar.Text = CampiEventi(cont).Substring(10)  'era Dal manager Solo Ibrido
                ElseIf strTmp = "NUMPARNEW:" Then
                    edNumpar.Text = CampiEventi(cont).Substring(10)  'era Dal manager Solo Ibrido
                ElseIf strTmp = "REGIVA1_N:" Then
                    edRegiva1.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "REGIVA2_N:" Then
                    edRegiva2.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "NUMPRO1_N:" Then
                    edNumpro1.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "NUMPRO2_N:" Then
                    edNumpro2.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "CODVALU_N:" Then
                    edValuta.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "CAMBIO__N:" Then
                    edCambio.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "TOTALEDOC:" Then
                    edTotdoc.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "TOTALDOCV:" Then
                    edTotdocv.Text = CampiEventi(cont).Substring(10)
                ElseIf strTmp = "VISVALUTA:" Then
                    ' The value after the tag is ignored: the tag alone presses the currency
                    ' button.
                    tlbValuta.Down = True
                ElseIf strTmp = "CALCSALDO:" Then
                    ' Example: nVisSaldoConto 2 with strTipoContoCf "C" calculates, while
                    ' strTipoContoCf "G" writes "0".
                    If nVisSaldoConto = 1 Or (nVisSaldoConto = 2 And (oClePrin.strTipoContoCf = "F" Or oClePrin.strTipoContoCf = "C")) Then
                        ' The value after the tag is turned into an integer with NTSCInt and
                        ' passed to CalcolaSaldoAttuale, and the result is shown as text.
                        edSaldo.Text = oClePrin.CalcolaSaldoAttuale(NTSCInt(CampiEventi(cont).Substring(10))).ToString()
                    Else
                        edSaldo.Text = "0"
                    End If
                ElseIf strTmp = "VAIARIGA_:" Then
                    Dim idx As Integer, cr As Integer
                    ' Row number to find. It is compared with each grid row's pn_riga.
                    cr = NTSCInt(CampiEventi(cont).Substring(10))
                    For idx = 0 To grvContr.RowCount - 1
                        ' The first row whose pn_riga matches gets focus and the scan stops. If no
                        ' row matches, focus stays where it was.
                        If NTSCInt(grvContr.GetDataRow(idx).Item("pn_riga")) = cr Then
                            grvContr.Focus()
                            grvContr.FocusedRowHandle = idx
                            Exit For
                        End If
                    Next
                ElseIf strTmp = "CALC_SCAD:" Then
                    ' The modal tags below pass the whole event, not just this segment, so a
                    ' string with two modal tags calls GestisciEventiEntityModali twice with the
                    ' same e.
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELSCA:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELDIS:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELRIB:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELPT_:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELMAV:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELPVR:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELIVA:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISPROFFT:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISPROFPG:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELPRO:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISPEANPE:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSELRIT:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISSERITF:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISRITFAT:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISRITPAG:" Then
                    GestisciEventiEntityModali(sender, e)
                ElseIf strTmp = "VISCESPIN:" Then
                    GestisciEventiEntityModali(sender, e)
                End If
            Next
        Catch ex As Exception
            ' Any exception from parsing or from the controls ends the remaining segments and goes
            ' to GestError with the form, the application's error info and its log file.
            StrErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub 'Fine GESTEVENTI
End Class
