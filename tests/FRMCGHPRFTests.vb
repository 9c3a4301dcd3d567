Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

''' <summary>FRMCGHPRF (open invoices) through its grid, and the grid and bar controls it is built on.</summary>
Public Class FRMCGHPRFTests
   Inherits TestBase

   ''' <summary>SALDI as the entity fills it: two open documents.</summary>
   Private Shared Function Saldi(ByVal ParamArray righe As Object()()) As DataSet
      ' The columns are in the same order as the fields of Riga1 and Riga2, because rows are added
      ' from those arrays by position.
      Dim ds As New DataSet
      Dim dt As DataTable = ds.Tables.Add("SALDI")
      dt.Columns.Add("rx_datdoc", GetType(Date))
      dt.Columns.Add("rx_alfdoc", GetType(String))
      dt.Columns.Add("rx_numdoc", GetType(Integer))
      dt.Columns.Add("rx_netto", GetType(Decimal))
      dt.Columns.Add("rx_residuo", GetType(Decimal))
      dt.Columns.Add("rx_datreg", GetType(Date))
      dt.Columns.Add("rx_numreg", GetType(Integer))
      dt.Columns.Add("rx_rigareg", GetType(Integer))
      dt.Columns.Add("rt_progr", GetType(Integer))
      ' Called with no rows, the table has all columns but is empty, which the test of an empty
      ' list relies on.
      For Each r As Object() In righe
         dt.Rows.Add(r)
      Next
      Return ds
   End Function

   Private Shared ReadOnly Riga1 As Object() = {#2/1/2024#, "A", 10, 100D, 80D, #2/5/2024#, 7, 2, 3}
   Private Shared ReadOnly Riga2 As Object() = {#3/10/2024#, "", 11, 200D, 200D, #3/12/2024#, 9, 1, 4}

   Private Function NuovaForm(ByVal strTipork As String, ByVal dImporto As Decimal, ByVal ds As DataSet,
                              Optional ByVal bIsregIva As Boolean = False, Optional ByVal bIsNotaCred As Boolean = False) As FRMCGHPRF
      Dim frm As New FRMCGHPRF
      ' Init must succeed first; the inputs are set after it and before the form is shown.
      Assert.True(frm.Init(oMenu, Nothing, "DEMO", Nothing))
      frm.strTipork = strTipork
      frm.dImporto = dImporto
      frm.ds = ds
      frm.bIsregIva = bIsregIva
      frm.bIsNotaCred = bIsNotaCred
      Return frm
   End Function

   ''' <summary>Opens the dialog as FRMCGPRIN does (ShowDialog) and acts on it while it is open.</summary>
   Private Function Scegli(ByVal strTipork As String, ByVal dImporto As Decimal, ByVal nRiga As Integer, ByVal azione As Action(Of FRMCGHPRF),
                           Optional ByVal bIsregIva As Boolean = False, Optional ByVal bIsNotaCred As Boolean = False) As FRMCGHPRF
      Dim frm As FRMCGHPRF = NuovaForm(strTipork, dImporto, Saldi(Riga1, Riga2), bIsregIva, bIsNotaCred)
      ' The handler is registered before ShowDialog, which blocks until the form closes. The
      ' action therefore has to end the dialog itself, through OK, Cancel, Enter or a double
      ' click. The focused row is set before the action runs so that it works on row nRiga.
      AlProssimo(Of FRMCGHPRF)(Sub(f)
                                  f.grvZoom.FocusedRowHandle = nRiga
                                  azione(f)
                               End Sub)
      frm.ShowDialog()
      Return frm
   End Function

   ''' <summary>A key pressed on the focused control of frm, as the message loop hands it over (key preview first).</summary>
   Private Shared Sub Premi(ByVal frm As Form, ByVal k As Keys)
      ' Walks down from the form, each time into the child that contains the focus, until it
      ' reaches the innermost focused control.
      Dim ctrl As Control = frm
      While ctrl.Controls.Cast(Of Control).Any(Function(c) c.ContainsFocus)
         ctrl = ctrl.Controls.Cast(Of Control).First(Function(c) c.ContainsFocus)
      End While
      ' &H100 is WM_KEYDOWN, with the key code as wParam and addressed to that control's handle.
      Dim msg As Message = Message.Create(ctrl.Handle, &H100, New IntPtr(k), IntPtr.Zero)
      ' PreProcessMessage gives the form's key preview and the bar shortcuts the first chance.
      ' Only a key left unhandled goes on to the control's own WndProc.
      If ctrl.PreProcessMessage(msg) Then Return
      ' WndProc is protected, so it is reached through reflection on Control.
      GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {msg})
   End Sub

   Private Shared Sub Conferma(ByVal f As FRMCGHPRF)
      f.cmdOk.PerformClick()
   End Sub

   <Fact>
   Public Sub TipoI_ElencoEResiduoAlmenoUguale()
      Dim frm As FRMCGHPRF = NuovaForm("I", 80D, Saldi(Riga1, Riga2))
      frm.Show()
      Application.DoEvents()
      ' The N/A net column is hidden for type I, and the residual is shown with two decimals and a
      ' comma, as "80,00".
      Assert.Equal(2, frm.grvZoom.RowCount)
      Assert.False(frm.rx_netto.Visible)
      Assert.Equal("80,00", frm.grvZoom.GetFocusedRowCellDisplayText("rx_residuo"))
      frm.Close()

      ' Residual 80 >= 80: picked, keys from the grid's text; I returns no progressive.
      frm = Scegli("I", 80D, 0, AddressOf Conferma)
      Assert.True(frm.bOk)
      Assert.Equal("05/02/2024", frm.strDatreg)
      ' 7 and 2 are rx_numreg and rx_rigareg of Riga1, even though Riga1 also has progressive 3.
      Assert.Equal(7, frm.lNumreg)
      Assert.Equal(2, frm.lRigareg)
      Assert.Equal(0, frm.lProgr)

      ' Residual 80 < 150: refused, the dialog stays; the second document (200) is accepted.
      frm = Scegli("I", 150D, 0, Sub(f)
                                    f.cmdOk.PerformClick()
                                    Assert.True(f.Visible)
                                    Assert.False(f.bOk)
                                    f.grvZoom.FocusedRowHandle = 1
                                    f.cmdOk.PerformClick()
                                 End Sub)
      Assert.True(frm.bOk)
      Assert.Equal(9, frm.lNumreg)
      ' The refusal message is looked for anywhere in Messages, because the later accepted pick
      ' may have added more.
      Assert.Contains(oApp.Messages, Function(m) m.Contains("importo residuo superiore o uguale"))
   End Sub

   <Fact>
   Public Sub TipoN_ResiduoUgualeEProgressivo()
      ' Type N compares the document total with the amount. Row 1 totals 200, so an amount of 100
      ' is refused and an amount of 200 is accepted, returning that row's progressive, 4.
      Dim frm As FRMCGHPRF = Scegli("N", 100D, 1, AddressOf Conferma)
      Assert.False(frm.bOk)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("notule con totale documento uguale"))
      frm = Scegli("N", 200D, 1, AddressOf Conferma)
      Assert.True(frm.bOk)
      Assert.Equal("12/03/2024", frm.strDatreg)
      Assert.Equal(4, frm.lProgr)
   End Sub

   <Fact>
   Public Sub TipoN_SenzaRigheSiChiudeSubito()
      ' With no rows the form must close by itself once shown. The timer closes it after two
      ' seconds if it is still open, so the test ends either way, and bAncoraAperta records that
      ' it had to.
      Dim frm As FRMCGHPRF = NuovaForm("N", 100D, Saldi())
      Dim bAncoraAperta As Boolean = False
      Dim tmr As New Timer With {.Interval = 2000}
      AddHandler tmr.Tick, Sub()
                              tmr.Stop()
                              ' The colon keeps both statements under the If, so the form is
                              ' closed only when it is still visible.
                              If frm.Visible Then bAncoraAperta = True : frm.Close()
                           End Sub
      tmr.Start()
      frm.ShowDialog()
      tmr.Stop()
      Assert.False(bAncoraAperta)
      Assert.False(frm.bOk)
   End Sub

   <Fact>
   Public Sub TipiRP_UgualeSoloSuIvaNonNotaCredito()
      ' R on a VAT entry that is not a credit note: the residual must equal the amount.
      Assert.False(Scegli("R", 100D, 0, AddressOf Conferma, bIsregIva:=True).bOk)
      ' Riga1's residual of 80 equals the amount 80 and is accepted, returning its progressive 3;
      ' the amount of 100 above was refused.
      Dim frm As FRMCGHPRF = Scegli("R", 80D, 0, AddressOf Conferma, bIsregIva:=True)
      Assert.True(frm.bOk)
      Assert.Equal(3, frm.lProgr)
      ' Credit note, or no VAT entry: any residual passes; P returns no progressive.
      frm = Scegli("P", 100D, 0, AddressOf Conferma, bIsregIva:=True, bIsNotaCred:=True)
      Assert.True(frm.bOk)
      Assert.Equal(0, frm.lProgr)
      ' Row 0 (residual 80 against 100 as a credit note) and row 1 (residual 200 against 100 with
      ' no VAT entry) both pass.
      Assert.True(Scegli("P", 100D, 1, AddressOf Conferma).bOk)
   End Sub

   <Fact>
   Public Sub InvioEDoppioClicSceglieLaRigaFocalizzata()
      Dim frm As FRMCGHPRF = Scegli("I", 80D, 1, Sub(f)
                                                    ' The grid gets focus and DoEvents settles it, so
                                                    ' that Premi finds the grid as the focused control.
                                                    ' Enter then picks row 1, registration 9.
                                                    f.grZoom.Focus()
                                                    Application.DoEvents()
                                                    Premi(f, Keys.Enter)
                                                    Application.DoEvents()
                                                 End Sub)
      Assert.True(frm.bOk)
      Assert.Equal(9, frm.lNumreg)

      frm = Scegli("I", 80D, 0, Sub(f)
                                   ' The inner grid is the first child of grZoom.
                                   ' OnMouseDoubleClick is protected, so it is invoked through
                                   ' reflection with a two-click left-button event, and the pick
                                   ' is row 0, registration 7.
                                   Dim dgv As Control = f.grZoom.Controls(0)
                                   GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                      Invoke(dgv, {New MouseEventArgs(MouseButtons.Left, 2, 20, 30, 0)})
                                End Sub)
      Assert.True(frm.bOk)
      Assert.Equal(7, frm.lNumreg)
   End Sub

   <Fact>
   Public Sub AnnullaNonSceglie()
      Dim frm As FRMCGHPRF = Scegli("I", 80D, 0, Sub(f) f.cmdAnnulla.PerformClick())
      Assert.False(frm.bOk)
      ' Cancel leaves the output fields at their start values.
      Assert.Equal("", frm.strDatreg)
   End Sub

   ''' <summary>The grid of the dialog, made editable as its designer has it: update, insert, delete and restore a row.</summary>
   <Fact>
   Public Sub Griglia_AggiornaInserisciCancellaRipristina()
      Dim frm As FRMCGHPRF = NuovaForm("I", 80D, Saldi(Riga1, Riga2))
      frm.Show()
      Application.DoEvents()
      Dim grv As SytaVan.NTSGridView = frm.grvZoom
      Dim dt As DataTable = frm.ds.Tables("SALDI")
      ' The grid and its three editing flags are switched on. The handlers log each cell change as
      ' "column=value", count the requests to leave a row and count completed row updates.
      grv.Enabled = True
      grv.NTSAllowUpdate = True
      grv.NTSAllowInsert = True
      grv.NTSAllowDelete = True
      Dim lstCelle As New List(Of String), nAggiornate As Integer, bRifiuta As Boolean = True, nRichieste As Integer
      AddHandler grv.NTSCellValueChanged, Sub(s, e) lstCelle.Add(e.Column.Name & "=" & e.Value.ToString)
      AddHandler grv.NTSBeforeRowUpdate, Sub(s, e)
                                            nRichieste += 1
                                            ' bRifiuta starts True, so the first attempt to leave
                                            ' the edited row is refused.
                                            e.Allow = Not bRifiuta
                                         End Sub
      AddHandler grv.NTSRowUpdated, Sub(s, e) nAggiornate += 1

      ' Update: the value reaches the row; leaving the row asks first, a refusal keeps the focus in it.
      frm.grZoom.Focus()
      grv.FocusedRowHandle = 0
      grv.FocusedColumn = frm.rx_alfdoc
      ' SetFocusedValue raises NTSCellValueChanged exactly once and writes to the DataRow at once,
      ' before the row is left.
      grv.SetFocusedValue("B")
      Assert.Equal({"rx_alfdoc=B"}, lstCelle.ToArray)
      Assert.Equal("B", grv.NTSGetCurrentDataRow()("rx_alfdoc"))
      grv.FocusedRowHandle = 1
      Assert.Equal(1, nRichieste)
      Assert.Equal(0, grv.FocusedRowHandle)
      Assert.Equal(0, nAggiornate)
      bRifiuta = False
      grv.FocusedRowHandle = 1
      Assert.Equal(1, grv.FocusedRowHandle)
      Assert.Equal(1, nAggiornate)
      ' After the allowed move, row 0 is Modified and the update has been counted once.
      Assert.Equal(DataRowState.Modified, dt.Rows(0).RowState)

      ' Restore: asked, then the row has its original values again.
      grv.FocusedRowHandle = 0
      ' oApp.Answers holds the reply to the next confirmation prompt. Here Yes makes the Before
      ' step return True, and the After step restores "A" and returns the row state to Unchanged.
      oApp.Answers.Enqueue(DialogResult.Yes)
      Assert.True(grv.NTSRipristinaRigaCorrenteBefore(frm.dc, True))
      grv.NTSRipristinaRigaCorrenteAfter()
      Assert.Equal("A", dt.Rows(0)("rx_alfdoc"))
      Assert.Equal(DataRowState.Unchanged, dt.Rows(0).RowState)

      ' Insert: the new item row takes the value and is stored when the focus leaves it.
      grv.NTSNuovo("rx_alfdoc")
      Assert.True(grv.FocusedRowHandle < 0)
      Assert.Same(frm.rx_alfdoc, grv.FocusedColumn)
      grv.SetFocusedValue("Z")
      Assert.NotNull(grv.NTSGetCurrentDataRow())
      grv.FocusedRowHandle = 0
      Assert.Equal(3, dt.Rows.Count)
      Assert.Equal("Z", dt.Rows(2)("rx_alfdoc"))

      ' Delete: refused when the user says no, done when yes.
      grv.FocusedRowHandle = 2
      ' Each delete first asks the question answered from oApp.Answers. After Yes the binding
      ' source dc drops to 2 rows, while the view still reports 3 rows.
      oApp.Answers.Enqueue(DialogResult.No)
      Assert.False(grv.NTSDeleteRigaCorrente(frm.dc, True, Nothing))
      Assert.Equal(3, frm.dc.Count)
      oApp.Answers.Enqueue(DialogResult.Yes)
      Assert.True(grv.NTSDeleteRigaCorrente(frm.dc, True, Nothing))
      Assert.Equal(2, frm.dc.Count)
      Assert.Equal(3, grv.RowCount)
   End Sub

   ''' <summary>The new item row reaches the table only with a value; a table emptied and refilled under a pending new row loses no row.</summary>
   <Fact>
   Public Sub Griglia_RigaNuovaSoloConUnValoreERiletturaDellaTabella()
      Dim frm As FRMCGHPRF = NuovaForm("I", 80D, Saldi(Riga1, Riga2))
      frm.Show()
      Application.DoEvents()
      Dim grv As SytaVan.NTSGridView = frm.grvZoom
      Dim dt As DataTable = frm.ds.Tables("SALDI")
      grv.Enabled = True
      grv.NTSAllowUpdate = True
      grv.NTSAllowInsert = True
      frm.grZoom.Focus()
      ' A new row left without any value adds nothing to the table, which still has 2 rows.
      grv.NTSNuovo("")
      grv.FocusedRowHandle = 0
      Assert.Equal(0, grv.FocusedRowHandle)
      Assert.Equal(2, dt.Rows.Count)
      grv.NTSNuovo("")
      ' A value set on the new item row adds that row to the table at once, and the focus stays on
      ' the new item row.
      grv.SetRowCellValue(GridControl.NewItemRowHandle, frm.rx_numdoc, 12)
      Assert.Equal(3, dt.Rows.Count)
      Assert.Equal(3, grv.RowCount)
      Assert.Equal(GridControl.NewItemRowHandle, grv.FocusedRowHandle)

      ' The table is cleared and refilled with the two rows while the new row is pending. The view
      ' still shows 3 rows with document 11 at handle 1, and the upper-case "RX_NUMDOC" still
      ' finds the column.
      dt.Clear()
      dt.Rows.Add(Riga1)
      dt.Rows.Add(Riga2)
      Assert.Equal(3, grv.RowCount)
      Assert.Equal(11, grv.GetRowCellValue(1, "RX_NUMDOC"))
      grv.FocusedRowHandle = 1
      Assert.Equal(1, grv.FocusedRowHandle)
      grv.NTSNuovo("rx_numdoc")
      grv.SetFocusedValue(13)
      grv.FocusedRowHandle = 0
      ' The pending row with 12 went away with Clear. The new 13 is added once, which gives 10, 11
      ' and 13 with no row lost or doubled.
      Assert.Equal({10, 11, 13}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r!rx_numdoc)).ToArray)
   End Sub

   ''' <summary>A value typed in the cell editor is checked by its column (range) before it is stored.</summary>
   <Fact>
   Public Sub Griglia_ValoreDigitatoControllatoDallaColonna()
      Dim frm As FRMCGHPRF = NuovaForm("I", 80D, Saldi(Riga1, Riga2))
      frm.Show()
      Application.DoEvents()
      Dim grv As SytaVan.NTSGridView = frm.grvZoom
      grv.Enabled = True
      grv.NTSAllowUpdate = True
      ' The last two arguments set the range 0 to 100 that the message below quotes.
      frm.rx_residuo.NTSSetParamNUM(oMenu, "Residuo", "#,##0.00", 20, 0, 100)
      Dim dgv As DataGridView = CType(frm.grZoom.Controls(0), DataGridView)
      frm.grZoom.Focus()
      grv.FocusedRowHandle = 0
      grv.FocusedColumn = frm.rx_residuo
      ' "150" is out of range, so moving to another column leaves the cell in edit mode; the loop
      ' then cancels the edit and returns to rx_residuo. "12,5" passes and is stored as 12.5,
      ' shown as "12,50".
      For Each strText As String In {"150", "12,5"}
         dgv.BeginEdit(True)
         dgv.EditingControl.Text = strText
         grv.FocusedColumn = frm.rx_alfdoc
         If dgv.IsCurrentCellInEditMode Then dgv.CancelEdit() : dgv.EndEdit() : grv.FocusedColumn = frm.rx_residuo
      Next
      Assert.Contains("Residuo: il valore deve essere compreso tra 0 e 100", oApp.Messages)
      Assert.Equal(12.5D, frm.ds.Tables("SALDI").Rows(0)!rx_residuo)
      Assert.Equal("12,50", grv.GetFocusedRowCellDisplayText("rx_residuo"))
   End Sub

   ''' <summary>No form with a toolbar is in the build yet: a form of the program's kind with the bar controls.</summary>
   Private Class FormConBarre
      Inherits FRM__CHIL
      Public ReadOnly Manager As New SytaVan.NTSBarManager
      Public ReadOnly Barra As New SytaVan.NTSBar
      Public ReadOnly Nuovo As New SytaVan.NTSBarButtonItem With {.Caption = "Nuovo", .ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.F2)}
      ''' <summary>
      ''' Dividi is a check-style button on Ctrl+F. Giro is a check box menu item on F7 that lives
      ''' inside the Documento submenu, not on the bar itself.
      ''' </summary>
      Public ReadOnly Dividi As New SytaVan.NTSBarButtonItem With {.Caption = "Dividi", .ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check,
         .ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.Control Or Keys.F)}
      Public ReadOnly Menu As New SytaVan.NTSBarSubItem With {.Caption = "&Documento"}
      Public ReadOnly Giro As New SytaVan.NTSBarMenuItem With {.Caption = "Giro", .NTSIsCheckBox = True, .ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.F7)}
      Public ReadOnly Clic As New List(Of String)

      Public Sub New()
         ' The BarDockControl is where the bar appears; the test later finds a ToolStrip inside
         ' it.
         Dim dock As New DevExpress.XtraBars.BarDockControl
         Manager.Bars.AddRange({Barra})
         Manager.DockControls.Add(dock)
         Manager.Form = Me
         Manager.Items.AddRange({Nuovo, Dividi, Menu, Giro})
         ' The True on Dividi's link starts a group, which shows up as an item with empty text
         ' just before Dividi.
         Barra.LinksPersistInfo.AddRange({New DevExpress.XtraBars.LinkPersistInfo(Nuovo), New DevExpress.XtraBars.LinkPersistInfo(Dividi, True),
                                          New DevExpress.XtraBars.LinkPersistInfo(Menu)})
         Menu.LinksPersistInfo.AddRange({New DevExpress.XtraBars.LinkPersistInfo(Giro)})
         ' The TextBox gives the form a focused control from which Premi sends the shortcut keys.
         Controls.Add(New TextBox)
         For Each it As DevExpress.XtraBars.BarItem In Manager.Items
            ' Every item, the submenu included, appends its caption to Clic when clicked.
            AddHandler it.ItemClick, Sub(s, e) Clic.Add(e.Item.Caption)
         Next
      End Sub
   End Class

   <Fact>
   Public Sub Barre_ScorciatoieCheckVisibileAbilitato()
      Dim frm As New FormConBarre
      frm.Nuovo.GlyphPath = IO.Path.Combine(strDir, "manca.gif")
      ' A GlyphPath to a missing file leaves Glyph as Nothing without raising an error.
      Assert.Null(frm.Nuovo.Glyph)
      frm.Show()
      Application.DoEvents()
      frm.Barra.NTSSetToolTip()
      ' NTSSetToolTip builds each hint from the caption and the shortcut, even for an item inside
      ' the submenu.
      Assert.Equal("Giro (F7)", frm.Giro.Hint)
      Dim ts As ToolStrip = frm.Controls.OfType(Of DevExpress.XtraBars.BarDockControl).Single.Controls.OfType(Of ToolStrip).Single
      Assert.Equal({"Nuovo", "", "Dividi", "&Documento"}, ts.Items.Cast(Of ToolStripItem).Select(Function(t) t.Text).ToArray)

      frm.Controls.OfType(Of TextBox).Single.Focus()
      ' F2 and F7 sent from the TextBox reach the bar items through the form's key preview. F7
      ' checks Giro, and clicking Dividi sets Down and checks its ToolStripButton.
      Premi(frm, Keys.F2)
      Premi(frm, Keys.F7)
      frm.Dividi.PerformClick()
      Assert.Equal({"Nuovo", "Giro", "Dividi"}, frm.Clic.ToArray)
      Assert.True(frm.Dividi.Down)
      Assert.True(frm.Giro.Checked)
      Assert.True(CType(ts.Items(2), ToolStripButton).Checked)

      ' Disabled or hidden items answer neither their key nor a click.
      frm.Nuovo.Enabled = False
      frm.Giro.Visible = False
      Premi(frm, Keys.F2)
      Premi(frm, Keys.F7)
      frm.Nuovo.PerformClick()
      ' The count stays at 3 because a disabled or hidden item takes neither its key nor
      ' PerformClick, and the disabled item also shows as disabled in the ToolStrip.
      Assert.Equal(3, frm.Clic.Count)
      Assert.False(ts.Items(0).Enabled)
      frm.Giro.Visible = True
      ' Once visible again, Giro is clicked through the dropdown of the Documento item. That
      ' unchecks it and records the click.
      CType(ts.Items(3), ToolStripDropDownItem).DropDownItems(0).PerformClick()
      Assert.False(frm.Giro.Checked)
      Assert.Equal("Giro", frm.Clic.Last)
   End Sub
End Class
