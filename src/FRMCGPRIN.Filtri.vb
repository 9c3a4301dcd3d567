' Loads a capped grid of registrations matching the filter fields, and lets a double-click on a
' row open that registration. It also shows or hides the VAT section and its note, and picks the
' autocomplete table for the account field. CaricaGrigliaFiltriApertura fills dsFilt through
' oClePrin and binds it to grFilt through dcFilt. VisHideGrid reads only the first row of
' oClePrin.dttTabcauc to learn which document fields are required.
Imports SytaVan.CLN__STD

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

#Region " Dichiarazioni "
#End Region

	''' <summary>
	''' Returns False without loading before first activation, while closing, or when nFiltMaxRow is
	''' zero. After an exception it also returns False, the Boolean default.
	''' </summary>
	Public Overridable Function CaricaGrigliaFiltriApertura() As Boolean
		Try
			If NTSActiveFirstOccured = False Then Return False

			If bInFormClosing Then Return False

			If nFiltMaxRow = 0 Then Return False

			Cursor = Cursors.WaitCursor

			' Estraggo i dati nel Dataset
			If oClePrin.GetDataGriFilt(cbFiltTipo.SelectedValue, NTSCInt(edFiltCauc.Text), NTSCInt(edFiltConto.Text), edFiltDataDa.Text, edFiltDataA.Text, nFiltMaxRow, dsFilt) = False Then Return False

			' Carico il Datasource
			dcFilt.DataSource = dsFilt.Tables("FILTRI")
			' Marks the fetched rows unchanged, so the grid starts with no pending edits.
			dsFilt.AcceptChanges()

			' Carico la griglia
			grFilt.DataSource = dcFilt

			Return True

		Catch ex As Exception
			GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		Finally
			' Restores the cursor on every exit after WaitCursor is set, including early returns
			' and errors.
			Cursor = Cursors.Default
		End Try
	End Function

	Public Overridable Sub grFilt_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grFilt.MouseDoubleClick
		Try
			' Does nothing when no row is selected; otherwise copies date and number into the
			' header and opens with bNuovoDaScad cleared.
			If grvFilt.NTSGetCurrentDataRow Is Nothing = False Then
				cbEscomp.SelectedValue = "C"
				edDatreg.Text = NTSCDate(grvFilt.NTSGetCurrentDataRow("xpn_datreg")).ToShortDateString
				edNumreg.Text = NTSCInt(grvFilt.NTSGetCurrentDataRow("xpn_numreg")).ToString
				bNuovoDaScad = False
				Apri(False)
			End If
		Catch ex As Exception
			GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Sub

#Region " Personalizzazione visibilita' schede in apertura "
	Public Overridable Function VisHideGrid() As Boolean
		Try
			If oClePrin.bOpen Then Return True

			If pnCorpo.Visible = False Then Return True

			If oClePrin.dttTabcauc.Rows.Count = 0 _
				Then GoTo NascondiGriglia

			' Example: causale 5, conto 100, document number 0 and tb_obbndoc "S" hides the grid.
			If oClePrin.bRegistrazIva = True _
			AndAlso (NTSCInt(edCausale.Text) = 0 _
			Or (NTSCInt(edNumdoc.Text) = 0 _
			And oClePrin.dttTabcauc.Rows(0).Item("tb_obbndoc").ToString = "S") _
			Or (NTSCStr(edDatdoc.Text).Trim = "" _
			And oClePrin.dttTabcauc.Rows(0).Item("tb_obbddoc").ToString = "S") _
			Or NTSCInt(edConto.Text) = 0) _
				Then GoTo NascondiGriglia

			For Each ctrCtrl As Control In fmIva.Controls
				' NtsPanel1 is skipped in both loops, so its state is never changed here.
				If ctrCtrl.Name <> "NtsPanel1" Then
					GctlSetVisEnab(ctrCtrl, True)
				End If
			Next
			GctlSetVisEnab(grContr, True)
			lbNota.Text = ""
			lbNota.Visible = False
			Return True

NascondiGriglia:
			For Each ctrCtrl As Control In fmIva.Controls
				If ctrCtrl.Name <> "NtsPanel1" Then
					ctrCtrl.Visible = False
				End If
			Next

			' Row Coniva
			grContr.Visible = False

			With lbNota
				.Left = edConto.Left
				.Width = fmIVA.Width
				.Top = GrIVA.Top + 30
				.Text = oApp.Tr(Me, 130880812512251220, "Inserire Causale contabile, Conto intestatario del documento")
			End With
			' The count check is needed because the empty-table case also jumps here.
			If oClePrin.dttTabcauc.Rows.Count > 0 _
			AndAlso oClePrin.dttTabcauc.Rows(0).Item("tb_obbndoc").ToString = "S" Then lbNota.Text &= oApp.Tr(Me, 130880813164160529, ", Numero documento")
			If oClePrin.dttTabcauc.Rows.Count > 0 _
			AndAlso oClePrin.dttTabcauc.Rows(0).Item("tb_obbddoc").ToString = "S" Then lbNota.Text &= oApp.Tr(Me, 130880813296980028, ", Data documento")
			lbNota.Visible = True

			Return True
		Catch ex As Exception
			GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Function
#End Region

	Public Overrides Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As DataSet) As Boolean
		Try
			' Only the account field is redirected by strTipoContoCf; other fields keep the
			' requested table.
			If edConto.ContainsFocus Then
				Select Case oClePrin.strTipoContoCf
					Case "C" : strTabName = "ANAGRA_CLI"
					Case "F" : strTabName = "ANAGRA_FOR"
					Case "S" : strTabName = "ANAGRA_SOT"
					Case Else : strTabName = "ANAGRA"
				End Select
			End If

			Return MyBase.NTSGetDataAutocompletamento(strTabName, strDescr, IsCrmUser, dsOut)

		Catch ex As Exception
			GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Function

#Region " Componenti del form "
#End Region
End Class
