' A child form for editing, in a grid, the MOVUSAT movement rows that belong to one registration
' line of the caller's dataset. On load it moves the matching rows from ds into its own dsUsat and
' binds the grid to them through dc. On closing, once oclePrin accepts the rows, it copies them
' back into ds. Row checks, deletion and restore are handed to oclePrin, whose bNonValidare flag
' also mutes focus handling. Callers must set ds and oclePrin before Load, since Load reads both.
Imports BE__BASN
Imports BE__FRWK
Imports BN__CHIL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports BN__STD
Public Class FRMCGUSAT
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    Public dc As New BindingSource
    ''' <summary>
    ''' Supplies the registration keys, default code, totals and row rules; Load subscribes to its
    ''' RemoteEvent, so it must be set first.
    ''' </summary>
    Public oclePrin As CLECGPRIN
    ''' <summary>
    ''' The caller's dataset; its MOVUSAT rows for the current registration live only in dsUsat
    ''' while the form is open.
    ''' </summary>
    Public ds As DataSet
    Public dsUsat As New DataSet
    ''' <summary>
    ''' The company is Ditta when it is non-empty, otherwise the application's company. The method
    ''' always returns True.
    ''' </summary>
    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        GctlTipoDoc = ""

        InitializeComponent()
        ' Set after InitializeComponent, so the form cannot be shrunk below its designed size.
        MinimumSize = Size

        NTSDisableEnterComeTab()
        Return True
    End Function

    ''' <summary>
    ''' Configures the grid columns, their captions and their editors; any exception is logged
    ''' rather than thrown.
    ''' </summary>
    Public Overridable Sub InitControls()
        InitControlsBeginEndInit(Me, False)
        Try
            ' Lookup table for the movement-type combo: it shows "val" and stores the one-letter
            ' "cod" in mu_tipmov.
            Dim dt As New DataTable
            dt.Columns.Add("cod", GetType(System.String))
            dt.Columns.Add("val", GetType(System.String))
            dt.Rows.Add(New Object() {"A", "Acquisto"})
            dt.Rows.Add(New Object() {"V", "Vendita"})
            dt.Rows.Add(New Object() {"I", "Incremento"})
            dt.Rows.Add(New Object() {"D", "Decremento"})
            dt.AcceptChanges()

            grvUsat.NTSSetParam(oMenu, oApp.Tr(Me, 128230023058092592, "Griglia movimenti"))
            mu_codusat.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230023058248765, "Cod. bene"), 299)
            xx_codusat.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230023058404938, "Descrizione bene"), 50)
            mu_descr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230023058561111, "Descrizione"), 50, True)
            mu_tipmov.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230023058717284, "Tipo movimento"), dt, "val", "cod")
            mu_quant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230023058873457, "Quantità"), oApp.FormatQta, 13, NTSCDec(0.0001), CDec(999999999999999))
            mu_importo.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230023059029630, "Importo"), oApp.FormatImporti, 15, NTSCDec(0.01), CDec(999999999999999))
            xx_ceduto.NTSSetParamCHK(oMenu, oApp.Tr(Me, 128230023059185803, "Ceduto"), "S", "N")
            mu_segno.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230023059341976, "Segno"), "0", 9)

            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        ' Outside the Try, so the begin/end init pairing with the call above holds even when setup
        ' fails.
        InitControlsBeginEndInit(Me, True)
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The row count is taken before deleting. This lets a failed delete with an unchanged count be
    ''' told apart and treated as a restore of the current row.
    ''' </summary>
    Public Overridable Sub cmdCancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancella.Click
        Dim nRowCount As Integer = 0
        Try
            nRowCount = grvUsat.RowCount

            ' A negative handle means no real data row is focused, so there is nothing to delete.
            If grvUsat.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            If Not grvUsat.NTSDeleteRigaCorrente(dc, False, Nothing) Then
                If nRowCount = grvUsat.RowCount Then
                    If Me.grvUsat.NTSRipristinaRigaCorrenteBefore(Me.dc, False) Then
                        ' The row is reverted through oclePrin at the binding source's current
                        ' position and filter. Validation is then re-enabled.
                        Me.oclePrin.grvUsatRipristina(Me.dsUsat.Tables("MOVUSAT"), dc.Position, dc.Filter)
                        Me.oclePrin.bNonValidare = False

                        Me.grvUsat.NTSRipristinaRigaCorrenteAfter()
                    End If
                End If

                Exit Sub
            End If

            Me.oclePrin.grvUsatCancellaRiga(Me.dsUsat.Tables("MOVUSAT"))
            Exit Sub

        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGUSAT_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
        Try
            lbIva.Text = Me.oclePrin.nUsatCodiva.ToString
            lbDesciva.Text = Me.oclePrin.strUsatDesciva
            ' Shown with grouping and two decimals; for example 1234.5 displays as 1,234.50 under
            ' a culture with comma grouping.
            lbImporto.Text = Format(Me.oclePrin.dUsatImporto, "#,##0.00")

            grUsat.Focus()
            grvUsat.FocusedColumn = mu_codusat

            ' Only an empty grid with a non-zero default code gets one new row prefilled with that
            ' code.
            If Me.dsUsat.Tables("MOVUSAT").Rows.Count = 0 And Me.oclePrin.nCodusatdef <> 0 Then
                Me.dsUsat.Tables("MOVUSAT").Rows.Add(Me.dsUsat.Tables("MOVUSAT").NewRow())
                Me.dsUsat.Tables("MOVUSAT").Rows((Me.dsUsat.Tables("MOVUSAT").Rows.Count - 1))("mu_codusat") = Me.oclePrin.nCodusatdef
            End If

        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGUSAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim appoggio As New DataTable
        Dim i As Integer = 0
        Dim strErrore As String
        Dim leggiDati As DataRow()
        Try
            AddHandler oclePrin.RemoteEvent, AddressOf GestisciEventiEntity

            Me.InitControls()

            ' Clone copies only the schema, so dsUsat starts with an empty MOVUSAT of the same
            ' shape.
            appoggio = ds.Tables("MOVUSAT").Clone()
            Me.dsUsat.Tables.Clear()
            Me.dsUsat.Tables.Add(appoggio)

            ' Selects the rows whose registration date, number and line match the ones oclePrin is
            ' editing.
            leggiDati = ds.Tables("MOVUSAT").Select("mu_datregr = " & CDataSQL(oclePrin.strDatreg) & " AND mu_numregr = " & oclePrin.lNumeroReg.ToString & " AND mu_rigaregr = " & oclePrin.nUsatRiga.ToString)
            For i = 0 To leggiDati.Length - 1
                Me.dsUsat.Tables("MOVUSAT").ImportRow(leggiDati(i))
                ' Each source row is marked deleted after it is imported. The ds.AcceptChanges
                ' below then removes it for good, so the rows cannot be duplicated when they are
                ' copied back on closing.
                leggiDati(i).Delete()
            Next
            ' The imported rows become Unchanged, so only edits made in this form show as changes.
            Me.dsUsat.Tables("MOVUSAT").AcceptChanges()
            ' Gives oclePrin the same table the grid edits, so its row methods act on the bound
            ' rows.
            Me.oclePrin.SetDataTableUsat(DittaCorrente, dsUsat.Tables("MOVUSAT"))

            Me.dc.DataSource = dsUsat.Tables("MOVUSAT")
            ds.AcceptChanges()

            Me.grUsat.DataSource = dc

            GctlSetRoules()
        Catch ex As Exception
            strErrore = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMCGUSAT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Integer = 0
        Try
            ' When oclePrin rejects the rows for the amount, closing is cancelled and the form
            ' stays open with its rows intact.
            If Not Me.oclePrin.frmUsatTestPreUnload(Me.oclePrin.dUsatImporto, Me.dsUsat.Tables("MOVUSAT")) Then
                e.Cancel = True
            Else
                ' Every row is copied back into the caller's table, replacing the ones removed
                ' during Load.
                For i = 0 To dsUsat.Tables("MOVUSAT").Rows.Count - 1
                    ds.Tables("MOVUSAT").ImportRow(dsUsat.Tables("MOVUSAT").Rows(i))
                Next

                ds.Tables("MOVUSAT").AcceptChanges()
            End If
        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grvUsat_NTSBeforeRowUpdate(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvUsat.NTSBeforeRowUpdate
        Dim deleting As Boolean = False
        Try
            If grvUsat.NTSGetCurrentDataRow() Is Nothing Then
                Exit Sub
            End If

            ' The grid keeps the row in edit when oclePrin's row check fails. It skips the check
            ' when no data row is current.
            If Not oclePrin.TestPreSalvaRigaUsat(Me.dsUsat.Tables("MOVUSAT")) Then
                e.Allow = False
                Exit Sub
            End If
        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grvUsat_NTSFocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvUsat.NTSFocusedRowChanged
        Try
            If Me.oclePrin Is Nothing Then
                Exit Sub
            End If

            If Me.oclePrin.bNonValidare Then
                Exit Sub
            End If

            ' When focus lands on a negative handle with an empty code, the view scrolls fully
            ' left and puts the cursor in the code column.
            If Convert.ToString(Me.grvUsat.GetFocusedRowCellValue(mu_codusat)) = "" And Me.grvUsat.FocusedRowHandle < 0 Then
                Me.grvUsat.LeftCoord = 0
                Me.grvUsat.FocusedColumn = Me.mu_codusat
            End If
        Catch ex As Exception
            Dim str As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
