Imports System.Drawing

''' <summary>What the screens show and how their grids and fields behave under Mono, through the forms' own handlers, behind the licence.</summary>
Public Class SchermiTests
   Inherits TestBase

   ''' <summary>Pixels of rc (client coordinates of ctrl) that differ from its first one: what is drawn on the background.</summary>
   Private Shared Function Inchiostro(ByVal ctrl As Control, ByVal rc As Rectangle) As Integer
      ' The bitmap matches the control's size and the control is drawn from the origin, so client
      ' coordinates in rc index it directly; rc must lie inside the control or GetPixel throws.
      Using bmp As New Bitmap(ctrl.Width, ctrl.Height)
         ctrl.DrawToBitmap(bmp, New Rectangle(Point.Empty, ctrl.Size))
         Dim clr As Color = bmp.GetPixel(rc.X, rc.Y)
         ' The reference colour is the top-left pixel of rc, so a rectangle of one uniform colour
         ' counts 0; every pixel is read, e.g. a 10×5 rectangle costs 50 GetPixel calls.
         Return (From x In Enumerable.Range(rc.X, rc.Width) From y In Enumerable.Range(rc.Y, rc.Height) Where bmp.GetPixel(x, y) <> clr).Count
      End Using
   End Function

   <Fact>
   Public Sub CelleEPulsantiMostranoIlTesto_TitoloDelGruppoFuoriDaiCampi()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      Valida(frm.edConto, "11000001", AddressOf frm.edConto_Validated)
      Valida(frm.edTotdoc, "122", AddressOf frm.edTotdoc_Validated)
      ' The grid's first child is taken as a DataGridView so that cell display rectangles can be
      ' measured and drawn.
      Dim dgv As DataGridView = CType(frm.grContr.Controls(0), DataGridView)
      Assert.Equal(11000001, CInt(frm.grvContr.GetRowCellValue(0, frm.pn_conto)))
      ' Inflating by -2 shrinks each side by 2 pixels so cell borders are not counted as ink, e.g.
      ' a 100×20 cell becomes 96×16.
      Assert.True(Inchiostro(dgv, Rectangle.Inflate(dgv.GetCellDisplayRectangle(dgv.Columns(frm.pn_conto.Name).Index, 0, False), -2, -2)) > 0)
      Assert.True(Inchiostro(frm.cmdScadenze, Rectangle.Inflate(frm.cmdScadenze.ClientRectangle, -3, -3)) > 0)
      ' The panel holding the fields must start at least one font height down, leaving the group
      ' title above them.
      Assert.True(frm.NtsPanel1.Top >= frm.fmIVA.Font.Height)
   End Sub

   <Fact>
   Public Sub RigaIvaDigitataEChiusura_NessunErrore()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      Documento(frm, 5, 11000001, 244D)
      IvaDigitata(frm, 22, 100D)
      ' Closing with changes pending asks a yes/no question; the queued Yes replaces its default
      ' answer.
      oApp.Answers.Enqueue(DialogResult.Yes)
      frm.tlbEsci_ItemClick(frm.tlbEsci, Nothing)
      Assert.True(frm.IsDisposed)
      ' Only the first 25 characters of each message are compared, which is exactly the length of
      ' the expected text; there must be exactly one message.
      Assert.Equal({"Ripristinare le modifiche"}, oApp.Messages.Select(Function(m) m.Substring(0, 25)))
   End Sub

   <Fact>
   Public Sub RigaIvaDigitataInRegimeDelMargine_ApreIBeniUsati()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 13)
      Documento(frm, 5, 20000001, 1500D)
      IvaDigitata(frm, 8, 1500D)
      Dim dImporto As Decimal = 0
      ' The handler is registered before the action that opens the dialog; its timer fires while
      ' the modal dialog runs and then closes it.
      AlProssimo(Of FRMCGUSAT)(Sub(f)
                                  dImporto = CDec(f.lbImporto.Text)
                                  f.dsUsat.Tables("MOVUSAT").Rows(0)!mu_importo = dImporto
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      ' Enter after Enter off the row, as the user leaves it
      Dim dr As DataRow = frm.grvIva.NTSGetCurrentDataRow()
      ' At most 20 column moves; the loop stops as soon as the current row is no longer dr, which
      ' is when the dialog opens.
      For i As Integer = 1 To 20
         If frm.grvIva.NTSGetCurrentDataRow() IsNot dr Then Exit For
         frm.grvIva.NTSMoveNextColunn()
      Next
      ' dImporto stays 0 if the dialog never appeared, so this also proves it opened.
      Assert.Equal(1500D, dImporto)
      Assert.Equal(1, frm.dsPrin.Tables("MOVUSAT").Rows.Count)
   End Sub

   <Fact>
   Public Sub NuovoNeiCespiti_SalvaLaRigaDigitataEPassaAUnaNuova()
      ' Set before ApriForm, which ORs in its default 1, so the menu grants 257.
      oMenu.Moduli = 256
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 12)
      Documento(frm, 5, 20000001, 1220D)
      IvaDigitata(frm, 22, 1000D)
      frm.grContr.Focus()
      Dim lCespiti As List(Of Integer) = Nothing
      ' Inside the movements dialog, two rows are added with codes 1 and 2 and 500 each; the codes
      ' are read before AlProssimo closes it.
      AlProssimo(Of FRMCGCEMO)(Sub(f)
                                  Valida(f.edCausale, "1", AddressOf f.edCausale_Validated)
                                  For nCespite As Integer = 1 To 2
                                     f.tlbNuovo_ItemClick(f.tlbNuovo, Nothing)
                                     f.grvCemo.SetFocusedValue(nCespite)
                                     f.grvCemo.FocusedColumn = f.me_valore
                                     f.grvCemo.SetFocusedValue(500D)
                                  Next
                                  lCespiti = f.dsCemo.Tables("MOVCESP").Rows.Cast(Of DataRow).Select(Function(r) CInt(r!me_codcesp)).ToList
                               End Sub)
      ' the amount of the fixed-asset account's row opens the movements
      frm.grvContr.FocusedColumn = frm.pn_dare
      ' Setting the amount is what opens the dialog modally, so the handler above runs inside this
      ' call.
      frm.grvContr.SetFocusedValue(1000D)
      Assert.Equal({1, 2}, lCespiti)
   End Sub

   <Fact>
   Public Sub ApriDaProtocollo_SenzaToccareIlTipoRegistroCercaNelPrimo()
      Dim frm As FRMCGPRIN = ApriForm()
      Dim strTipo As String = Nothing
      ' The register type is read before anything in the dialog changes, so it shows the initial
      ' choice.
      AlProssimo(Of FRMCGSPRO)(Sub(f)
                                  strTipo = f.cbTiporeg.Text
                                  f.edNumprot.Text = "1"
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      frm.tlbApridaNumprot_ItemClick(frm.tlbApridaNumprot, Nothing)
      Assert.Equal("Acquisti", strTipo)
      ' With the fresh test database nothing matches, so the only message is the not-found one.
      Assert.Equal({"Non è stata trovata nessuna registrazione con gli estremi indicati"}, oApp.Messages)
   End Sub

   <Fact>
   Public Sub ContoConDichiarazioni_LaLookupSiApreLasciandoIlCampo()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      frm.edConto.Focus()
      frm.edConto.Text = "11000002"
      Dim lDich As List(Of String) = Nothing
      AlProssimo(Of FRMZOOM)(Sub(z) lDich = z.grZoom.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString).ToList)
      ' Validating the last focused control stands in for leaving the field; the lookup opens
      ' during this call and is closed without a pick.
      frm.ValidaLastControl()
      Assert.Equal({"1"}, lDich)
   End Sub

   <Fact>
   Public Sub ApertaDalMenuConAPRI_IlNumeroResta()
      Dim frm As FRMCGPRIN = ApriForm()
      frm.edDatreg.Text = "12/06/2026"
      Nuova(frm, 9999)
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      frm.grContr.Focus()
      ' Two rows of 50, one in dare and one in avere, balance the entry; NTSNuovo moves the grid
      ' onto a new row.
      For Each nConto As Integer In {10100001, 10200001}
         frm.grvContr.FocusedColumn = frm.pn_conto
         frm.grvContr.SetFocusedValue(nConto)
         frm.grvContr.FocusedColumn = If(nConto = 10100001, frm.pn_dare, frm.pn_avere)
         frm.grvContr.SetFocusedValue(50D)
         frm.grvContr.NTSNuovo("")
      Next
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      frm.Close()
      ' The parameter pads the number to nine digits, e.g. 42 becomes "000000042".
      Dim frm2 As FRMCGPRIN = Apri(Of FRMCGPRIN)(New CLE__CLDP With {.strParam = "APRI;12/06/2026;" & nNumreg.ToString("000000000")})
      ' Recorded messages serve as the failure text if the form did not open.
      Assert.True(frm2.oClePrin.bOpen, String.Join(" | ", oApp.Messages))
      Assert.Equal(nNumreg.ToString, frm2.edNumreg.Text)
   End Sub

   <Fact>
   Public Sub ZoomDaUnNomeDigitato_LeColonneMostranoIValoriInteriAncheSvuotandoLaRicerca()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      frm.edConto.Focus()
      frm.edConto.Text = "Rossi"
      Dim lTagliati As New List(Of String)
      AlProssimo(Of FRMZOOM)(Sub(f)
                                For Each strCerca As String In {"Rossi", ""}
                                   f.edFiltro.Text = strCerca
                                   ' A cell counts as cut when its formatted text, measured in the
                                   ' grid's font, is wider than its column, and it is recorded
                                   ' with the search text as a prefix.
                                   lTagliati.AddRange(From r In f.grZoom.Rows.Cast(Of DataGridViewRow) From c In r.Cells.Cast(Of DataGridViewCell)
                                                      Where TextRenderer.MeasureText(CStr(c.FormattedValue), f.grZoom.Font).Width > c.OwningColumn.Width
                                                      Select strCerca & ":" & CStr(c.FormattedValue))
                                Next
                                lTagliati.Add(f.grZoom.Rows.Count.ToString)
                             End Sub)
      frm.tlbZoom_ItemClick(frm.tlbZoom, Nothing)
      ' Only the row count is expected, 3 after clearing the search, which means no cell was cut
      ' under either filter.
      Assert.Equal({"3"}, lTagliati)
   End Sub

   <Fact>
   Public Sub PulsanteDiZoomDelCampo_MostraIPuntini()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      ' Single throws unless the field holds exactly one Button.
      Dim btn As Button = frm.edConto.Controls.OfType(Of Button).Single
      Assert.True(Inchiostro(btn, Rectangle.Inflate(btn.ClientRectangle, -3, -3)) > 0)
   End Sub
End Class
