Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The application object of a test: prompts are recorded and answered from a queue.</summary>
Public Class TestApp
   Inherits CLE__APP
   Public ReadOnly Messages As New List(Of String)
   Public ReadOnly Answers As New Queue(Of Object)

   Public Sub New(ByVal strDb As String)
      MyBase.New(strDb, "DEMO", "test")
   End Sub

   Private Function Answer(ByVal strMsg As String, ByVal oDefault As Object) As Object
      Messages.Add(strMsg)
      Return If(Answers.Count > 0, Answers.Dequeue(), oDefault)
   End Function

   Public Overrides Sub MsgBoxErr(ByVal strMsg As String)
      Messages.Add(strMsg)
   End Sub

   Public Overrides Sub MsgBoxInfo(ByVal strMsg As String)
      Messages.Add(strMsg)
   End Sub

   Public Overrides Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
      Return CType(Answer(strMsg, DialogResult.Yes), DialogResult)
   End Function

   Public Overrides Function MsgBoxInfoYesNo_DefNo(ByVal strMsg As String) As DialogResult
      Return CType(Answer(strMsg, DialogResult.No), DialogResult)
   End Function

   Public Overrides Function InputBoxNew(ByVal strPrompt As String, ByVal strDefault As String, Optional ByVal bPassword As Boolean = False) As String
      Return CStr(Answer(strPrompt, strDefault))
   End Function
End Class

''' <summary>A menu that, for this test only, grants the company the modules it is given.</summary>
Public Class TestMenu
   Inherits CLE__MENU
   Public Moduli As Integer = 0
   Public ModuliExt As Integer = 0
   Public ModuliSup As Integer = 0

   Public Sub New(ByVal oApp As CLE__APP)
      MyBase.New(oApp)
   End Sub

   Public Overrides Function ModuliDittaDitt(ByVal strDitta As String) As Integer
      Return Moduli
   End Function

   Public Overrides Function ModuliExtDittaDitt(ByVal strDitta As String) As Integer
      Return ModuliExt
   End Function

   Public Overrides Function ModuliSupDittaDitt(ByVal strDitta As String) As Integer
      Return ModuliSup
   End Function
End Class

''' <summary>Base of the tests: a fresh database in a temporary folder, and the program's objects on it.</summary>
Public MustInherit Class TestBase
   Implements IDisposable

   Protected ReadOnly strDir As String = Path.Combine(Path.GetTempPath(), "sytavan-" & Guid.NewGuid().ToString("N"))
   Protected ReadOnly oApp As TestApp
   Protected ReadOnly oMenu As TestMenu

   Protected Sub New()
      Directory.CreateDirectory(strDir)
      oApp = New TestApp(Path.Combine(strDir, "test.db"))
      oMenu = New TestMenu(oApp)
   End Sub

   ''' <summary>Opens a form of the program as its callers do: created by name, Init, then shown.</summary>
   Protected Function Apri(Of T As FRM__CHIL)(Optional ByVal oParam As CLE__CLDP = Nothing) As T
      Dim frm As T = CType(Activator.CreateInstance(GetType(T)), T)
      Assert.True(CBool(CallByName(frm, "Init", CallType.Method, oMenu, oParam, "DEMO", Nothing)))
      frm.Show()
      Application.DoEvents()
      Return frm
   End Function

   ''' <summary>Runs action on the next window of type T that opens (a modal dialog waits for it), then closes it.</summary>
   Protected Sub AlProssimo(Of T As Form)(ByVal action As Action(Of T), Optional ByVal frmEscluso As Form = Nothing)
      Dim tmr As New Timer With {.Interval = 30}
      AddHandler tmr.Tick, Sub()
                              Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f IsNot frmEscluso)
                              If frm Is Nothing Then Return
                              tmr.Stop()
                              tmr.Dispose()
                              action(frm)
                              If frm.Visible Then frm.Close()
                           End Sub
      tmr.Start()
   End Sub

   Protected Const DATREG As String = "10/03/2026"
   Protected Const MOD_RITENUTE As Integer = 1048576

   ''' <summary>FRMCGPRIN opened behind the licence (general accounting and the modules nModuli, nModuliExt) on DATREG.</summary>
   Protected Function ApriForm(Optional ByVal nModuli As Integer = 1, Optional ByVal nModuliExt As Integer = 1024) As FRMCGPRIN
      oMenu.Moduli = oMenu.Moduli Or nModuli : oMenu.ModuliExt = nModuliExt
      Dim frm As FRMCGPRIN = Apri(Of FRMCGPRIN)()
      frm.edDatreg.Text = DATREG
      Return frm
   End Function

   ''' <summary>Runs azione (an F5, a lookup item) and picks strCodice in the lookup window that opens; returns the codes the window listed.</summary>
   Protected Function Zoom(ByVal strCodice As String, ByVal azione As Action) As List(Of String)
      Dim lCodici As List(Of String) = Nothing
      AlProssimo(Of FRMZOOM)(Sub(f)
                                lCodici = f.grZoom.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).ToList
                                f.Seleziona(strCodice)
                                f.cmdOk.PerformClick()
                             End Sub)
      azione()
      Assert.NotNull(lCodici)
      Return lCodici
   End Function

   ''' <summary>A journal row as the grid adds it (causale sequence), with account and amounts; the grid is focused on it.</summary>
   Protected Shared Function Riga(ByVal frm As FRMCGPRIN, ByVal nConto As Integer, ByVal dDare As Decimal, ByVal dAvere As Decimal) As DataRow
      Dim dt As DataTable = frm.dsPrin.Tables("PRINOT")
      Dim dr As DataRow = dt.NewRow
      dt.Rows.Add(dr)
      frm.oClePrin.CompilaRigaDaCaucset(False, dr)
      If nConto <> 0 Then dr!pn_conto = nConto
      If dDare <> 0 Then dr!pn_dare = dDare
      If dAvere <> 0 Then dr!pn_avere = dAvere
      frm.grvContr_NTSRowUpdated(frm.grvContr, Nothing)
      frm.grContr.Focus()
      frm.grvContr.FocusedRowHandle = frm.dsPrin.Tables("PRINOT").Select("pn_riga > 0").ToList.IndexOf(dr)
      Return dr
   End Function

   ''' <summary>A header field typed and left: its text, then the form's Validated handler.</summary>
   Protected Shared Sub Valida(ByVal ed As Control, ByVal strText As String, ByVal handler As Action(Of Object, EventArgs))
      Dim edInner As Control = If(TypeOf ed Is DevExpress.XtraEditors.TextEdit, ed.Controls.OfType(Of TextBox).First(), ed)
      edInner.Text = strText
      handler(ed, EventArgs.Empty)
   End Sub

   ''' <summary>A new journal entry (toolbar Nuovo) with its causale.</summary>
   Protected Shared Sub Nuova(ByVal frm As FRMCGPRIN, ByVal nCausale As Integer)
      frm.tlbNuovo_ItemClick(frm.tlbNuovo, Nothing)
      Assert.True(frm.oClePrin.bNew)
      Valida(frm.edCausale, nCausale.ToString, AddressOf frm.edCausale_Validated)
   End Sub

   ''' <summary>Header of a VAT document: number, date, account, total.</summary>
   Protected Shared Sub Documento(ByVal frm As FRMCGPRIN, ByVal nNumdoc As Integer, ByVal nConto As Integer, ByVal dTotale As Decimal)
      Valida(frm.edNumdoc, nNumdoc.ToString, AddressOf frm.edNumdoc_Validated)
      Valida(frm.edDatdoc, DATREG, AddressOf frm.edDatdoc_Validated)
      Valida(frm.edConto, nConto.ToString, AddressOf frm.edConto_Validated)
      Valida(frm.edTotdoc, dTotale.ToString, AddressOf frm.edTotdoc_Validated)
   End Sub

   ''' <summary>A VAT row typed in the VAT grid: code, then taxable amount.</summary>
   Protected Shared Sub IvaDigitata(ByVal frm As FRMCGPRIN, ByVal nCodiva As Integer, ByVal dImponib As Decimal)
      frm.grIva.Focus()
      frm.grvIva.FocusedColumn = frm.MI_CODIVA
      frm.grvIva.SetFocusedValue(nCodiva)
      frm.grvIva.FocusedColumn = frm.MI_IMPONIB
      frm.grvIva.SetFocusedValue(dImponib)
   End Sub

   ''' <summary>A VAT row added to the grid's table, then the grid is left.</summary>
   Protected Shared Function RigaIva(ByVal frm As FRMCGPRIN, ByVal nCodiva As Integer, ByVal dImponib As Decimal) As DataRow
      Dim dt As DataTable = frm.dsPrin.Tables("MOVIVA")
      Dim dr As DataRow = dt.NewRow
      dt.Rows.Add(dr)
      dr!mi_codiva = nCodiva
      dr!mi_imponib = dImponib
      Assert.True(frm.oClePrin.TestPreSalvaRigaIva())
      frm.grIva_Leave(frm.grIva, EventArgs.Empty)
      Return dr
   End Function

   Public Sub Dispose() Implements IDisposable.Dispose
      For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
         frm.Close()
      Next
      oApp.Conn.Close()
      Mono.Data.Sqlite.SqliteConnection.ClearAllPools()
      Try
         Directory.Delete(strDir, True)
      Catch
      End Try
   End Sub
End Class
