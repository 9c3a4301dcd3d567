' Stands in for the suite's due-date manager FRMCGHLSC, which the journal entry starts by RunChild (late bound: this
' project can't see the program's classes). With the open-item number -1 it lists the due dates handed in ctlPar1
' (SCADEN) for the user to tick and takes the accounts of the payment (dPar1 cash/bank, dPar2 withholding, dPar3/dPar4
' expenses, dPar5 causale, strPar3 description, strPar1/strPar2 one row per due date / per account). Otherwise it edits
' the instalments of an open item in the caller's dataset, proposing those of the payment term when there are none;
' with update type -1 it only proposes them, without showing. strParam: positional fields separated by "§".
Namespace SytaVan.Stubs
   Public Class FRMCGHLSC
      Inherits Form

      Public oMenu As Object, oParam As Object, strDitta As String = ""
      Public strCampi() As String
      ''' <summary>The rows shown: the due dates to tick, or a copy of the open item's instalments.</summary>
      Public dtScad As DataTable
      Public bSelezione As Boolean
      Public ReadOnly lbInfo As New Label
      Public ReadOnly grScad As New DataGridView
      Public ReadOnly edCassa As New TextBox, edRitenute As New TextBox, edSpese As New TextBox, edImpSpese As New TextBox,
                      edCausale As New TextBox, edDescr As New TextBox
      Public ReadOnly ckRigaPerScad As New CheckBox, ckCassaPerConto As New CheckBox
      Public ReadOnly cmdRicalcola As New Button, cmdOk As New Button, cmdAnnulla As New Button
      Private dtCaller As DataTable
      Private bConfermato As Boolean

      Public Function Init(ByVal oMenu As Object, ByVal oParam As Object, ByVal strDitta As String, ByVal oShared As Object) As Boolean
         Me.oMenu = oMenu
         Me.oParam = oParam
         Me.strDitta = strDitta
         strCampi = (CStr(oParam.strParam) & New String("§"c, 31)).Split("§"c)
         dtCaller = CType(oParam.ctlPar1, DataSet).Tables("SCADEN")
         bSelezione = strCampi(1) = "-1"
         If bSelezione Then
            dtScad = dtCaller
         Else
            dtScad = dtCaller.Clone
            For Each dr As DataRow In dtCaller.Select(FiltroPartita())
               dtScad.ImportRow(dr)
            Next
            AddHandler dtScad.TableNewRow, AddressOf NuovaRata
            If dtScad.Rows.Count = 0 Then Proponi()
            If strCampi(25) = "-1" Then
               Riporta()
               Dispose()
               Return True
            End If
         End If
         Costruisci()
         Return True
      End Function

      Private Function FiltroPartita() As String
         Return "sc_conto = " & Val(strCampi(0)) & " AND sc_annpar = " & Val(strCampi(3)) & " AND sc_alfpar = '" & Serie().Replace("'", "''") & "' AND sc_numpar = " & Val(strCampi(1))
      End Function

      Private Function Serie() As String
         Return If(strCampi(2) = "", " ", strCampi(2))
      End Function

      Private Function Data(ByVal s As String) As Date
         Dim d As Date
         Return If(Date.TryParse(s, d), d.Date, Date.Today)
      End Function

      Private Function Importo(ByVal s As String) As Decimal
         Dim d As Decimal
         Return If(Decimal.TryParse(s, d), d, 0D)
      End Function

      ''' <summary>Payment term of the document (else of the account) and its row of TABPAGA.</summary>
      Private Function Pagamento() As DataRow
         Dim nCodpaga As Integer = CInt(Val(strCampi(22)))
         If nCodpaga = 0 Then nCodpaga = CInt(Val(oMenu.App.DbScalar("SELECT an_codpag FROM ANAGRA WHERE codditt = @p0 AND an_conto = @p1", strDitta, CInt(Val(strCampi(0))))))
         Dim dt As DataTable = oMenu.App.DbQuery("SELECT * FROM TABPAGA WHERE codditt = @p0 AND tb_codpaga = @p1", strDitta, nCodpaga)
         Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
      End Function

      ''' <summary>The instalments of the payment term for the document total: the first after tb_ggprima days from the document date, then every tb_gginterv days (to the end of the month with tb_finemese).</summary>
      Public Sub Proponi()
         dtScad.Clear()
         Dim drPag As DataRow = Pagamento()
         If drPag Is Nothing Then Return
         Dim nRate As Integer = Math.Max(1, CInt(drPag!tb_numrate)), dTotale As Decimal = Importo(strCampi(16)), dResto As Decimal = dTotale
         Dim nBanca As Integer = CInt(Val(strCampi(23)))
         If nBanca = 0 Then nBanca = CInt(Val(oMenu.App.DbScalar("SELECT an_codbanc FROM ANAGRA WHERE codditt = @p0 AND an_conto = @p1", strDitta, CInt(Val(strCampi(0))))))
         For i As Integer = 1 To nRate
            Dim d As Date = Data(strCampi(9)).AddDays(CInt(drPag!tb_ggprima) + (i - 1) * CInt(drPag!tb_gginterv))
            If CStr(drPag!tb_finemese) = "S" Then d = New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month))
            Dim dr As DataRow = dtScad.NewRow
            dr!sc_numrata = i : dr!sc_datsca = d : dr!sc_codpaga = drPag!tb_codpaga : dr!sc_codbanc = nBanca
            Dim strTipo As String = CStr(drPag!tb_tippaga).Trim
            dr!sc_tippaga = If(strTipo = "" OrElse Not "TERCB".Contains(strTipo), 3, "TERCB".IndexOf(strTipo) + 1)
            dr!sc_importo = If(i = nRate, dResto, Math.Round(dTotale / nRate, 2, MidpointRounding.AwayFromZero))
            dResto -= CDec(dr!sc_importo)
            dtScad.Rows.Add(dr)
         Next
      End Sub

      Private Sub NuovaRata(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
         e.Row!sc_conto = CInt(Val(strCampi(0))) : e.Row!sc_annpar = CInt(Val(strCampi(3))) : e.Row!sc_alfpar = Serie() : e.Row!sc_numpar = CInt(Val(strCampi(1)))
         e.Row!sc_numrata = dtScad.Rows.Count + 1 : e.Row!sc_flsaldato = "N" : e.Row!sc_tippaga = 3
         e.Row!sc_codpaga = CInt(Val(strCampi(22))) : e.Row!sc_codbanc = CInt(Val(strCampi(23)))
      End Sub

      ''' <summary>The instalments replace those of the open item in the caller's dataset.</summary>
      Private Sub Riporta()
         For Each dr As DataRow In dtCaller.Select(FiltroPartita())
            dr.Delete()
         Next
         For Each dr As DataRow In dtScad.Select("", "sc_numrata")
            dtCaller.ImportRow(dr)
         Next
      End Sub

      Private Sub Costruisci()
         Text = If(bSelezione, "Selezione scadenze", "Scadenze della partita")
         ClientSize = New Size(760, 420)
         StartPosition = FormStartPosition.CenterParent
         MinimizeBox = False
         lbInfo.Dock = DockStyle.Top
         lbInfo.Height = 36
         lbInfo.Text = If(bSelezione, "Spuntare le scadenze da saldare", "Conto " & strCampi(0) & " " & strCampi(24) & " - partita " & strCampi(1) & "/" & Serie().Trim &
                          " del " & strCampi(3) & " - totale documento " & strCampi(16) & If(strCampi(15) <> "", " - rif. PVR " & strCampi(15), ""))
         grScad.Dock = DockStyle.Fill
         grScad.AutoGenerateColumns = False
         grScad.AllowUserToAddRows = Not bSelezione
         grScad.AllowUserToDeleteRows = Not bSelezione
         Dim strColonne As String = If(bSelezione, "sc_flsaldato|Salda sc_conto|Conto xx_descr|Descrizione sc_annpar|Anno sc_alfpar|Serie sc_numpar|Partita sc_numrata|Rata " &
                                       "sc_datsca|Scadenza sc_importo|Importo xx_importo|Da_saldare" & If(strCampi(26) = "-1", " xx_ritenuta|Ritenuta", ""),
                                       "sc_numrata|Rata sc_datsca|Scadenza sc_importo|Importo sc_tippaga|Tipo_pag.(1-5) sc_codbanc|Banca sc_anndist|Anno_dist. sc_numdist|N._dist. sc_flsaldato|Saldata")
         For Each strCol As String In strColonne.Split(" "c)
            Dim s() As String = strCol.Split("|"c)
            Dim col As DataGridViewColumn = If(s(0) = "sc_flsaldato" And bSelezione, New DataGridViewCheckBoxColumn With {.TrueValue = "S", .FalseValue = "N"}, New DataGridViewTextBoxColumn)
            col.DataPropertyName = s(0) : col.Name = s(0) : col.HeaderText = s(1).Replace("_", " ")
            col.ReadOnly = bSelezione And Not (s(0) = "sc_flsaldato" Or s(0).StartsWith("xx_importo") Or s(0) = "xx_ritenuta") Or (Not bSelezione And s(0) = "sc_flsaldato")
            grScad.Columns.Add(col)
         Next
         grScad.DataSource = New DataView(dtScad, "", If(bSelezione, "sc_datsca, sc_conto", "sc_numrata"), DataViewRowState.CurrentRows)
         Dim pn As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = If(bSelezione, 96, 36)}
         If bSelezione Then
            Dim bAcconti As Boolean = strCampi(27) = "-1"
            edCausale.Text = strCampi(30)
            For Each o As Object() In {New Object() {"Conto cassa/banca", edCassa, Not bAcconti}, New Object() {"Conto ritenute", edRitenute, strCampi(26) = "-1"},
                                       New Object() {"Conto spese", edSpese, Not bAcconti}, New Object() {"Importo spese", edImpSpese, Not bAcconti},
                                       New Object() {"Causale", edCausale, True}, New Object() {"Descrizione", edDescr, True}}
               If Not CBool(o(2)) Then Continue For
               pn.Controls.Add(New Label With {.Text = CStr(o(0)), .AutoSize = True, .Margin = New Padding(3, 6, 0, 0)})
               CType(o(1), TextBox).Width = If(o(1) Is edDescr, 220, 80)
               pn.Controls.Add(CType(o(1), Control))
            Next
            ckRigaPerScad.Text = "Una riga per scadenza" : ckRigaPerScad.AutoSize = True
            ckCassaPerConto.Text = "Una riga cassa/banca per riga cliente/fornitore" : ckCassaPerConto.AutoSize = True
            pn.Controls.AddRange(New Control() {ckRigaPerScad, ckCassaPerConto})
         Else
            cmdRicalcola.Text = "Ricalcola"
            AddHandler cmdRicalcola.Click, Sub() Proponi()
            pn.Controls.Add(cmdRicalcola)
         End If
         cmdOk.Text = "Conferma" : cmdAnnulla.Text = "Annulla"
         AddHandler cmdOk.Click, Sub() Conferma()
         AddHandler cmdAnnulla.Click, Sub() Close()
         pn.Controls.AddRange(New Control() {cmdOk, cmdAnnulla})
         CancelButton = cmdAnnulla
         Controls.Add(grScad)
         Controls.Add(lbInfo)
         Controls.Add(pn)
      End Sub

      ''' <summary>Selection: the ticked due dates are settled by the registration and the accounts go back. Instalments: checked, then copied back.</summary>
      Public Sub Conferma()
         grScad.EndEdit()
         If bSelezione Then
            For Each dr As DataRow In dtScad.Select("sc_flsaldato <> 'N'")
               dr!sc_dtsaldato = Data(strCampi(11)) : dr!sc_rgsaldato = CInt(Val(strCampi(10)))
            Next
            oParam.dPar1 = CDec(Val(edCassa.Text)) : oParam.dPar2 = CDec(Val(edRitenute.Text)) : oParam.dPar3 = CDec(Val(edSpese.Text))
            oParam.dPar4 = Importo(edImpSpese.Text) : oParam.dPar5 = CDec(Val(edCausale.Text)) : oParam.strPar3 = edDescr.Text.Trim
            oParam.strPar1 = If(ckRigaPerScad.Checked, "-1", "0") : oParam.strPar2 = If(ckCassaPerConto.Checked, "-1", "0")
         Else
            Dim dTotale As Decimal = 0
            For Each dr As DataRow In dtScad.Select()
               If IsDBNull(dr!sc_datsca) OrElse CDec(dr!sc_importo) <= 0 Then
                  oMenu.App.MsgBoxErr("Indicare data e importo (maggiore di zero) di ogni rata")
                  Return
               End If
               dTotale += CDec(dr!sc_importo)
            Next
            If dTotale <> Importo(strCampi(16)) AndAlso oMenu.App.MsgBoxInfoYesNo_DefNo("Il totale delle rate (" & dTotale.ToString("#,##0.00") & ") è diverso dal totale documento (" &
                                                                                         Importo(strCampi(16)).ToString("#,##0.00") & "): confermi?") <> DialogResult.Yes Then Return
            Riporta()
         End If
         bConfermato = True
         Close()
      End Sub

      ''' <summary>Leaving the selection without confirming settles nothing.</summary>
      Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
         If bSelezione And Not bConfermato Then
            For Each dr As DataRow In dtScad.Rows
               dr!sc_flsaldato = "N"
            Next
         End If
         MyBase.OnFormClosing(e)
      End Sub
   End Class
End Namespace
