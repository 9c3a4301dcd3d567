''' <summary>
''' The menu (shell) object every program receives: settings, code checks, the licence of the company, and the
''' start of other programs (RunChild).
''' </summary>
Public Class CLE__MENU
   Private strDittaAttiva As String
   ' Programs whose company CambioDitta has set: called again outside the start of a program, it lets the user pick the company.
   Private ReadOnly lstAvviati As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
   ' Programs in their first activation (FRM__CHIL): their start.
   Friend nProgrammiInAvvio As Integer

   Public ReadOnly Property App As CLE__APP

   Public Sub New(ByVal oApp As CLE__APP)
      App = oApp
      strDittaAttiva = oApp.Ditta
      NTSZOOM.oMenuZoom = Me
   End Sub

   ''' <summary>Communication object handed to the entities: none, there is no remoting here.</summary>
   Public ReadOnly Property oCleComm As Object
      Get
         Return Nothing
      End Get
   End Property

   ''' <summary>No program runs remotely here.</summary>
   Public Function Remoting(ByVal strBn As String, ByRef strServer As String, ByRef strPort As String) As Boolean
      strServer = ""
      strPort = ""
      Return False
   End Function

#Region "Licence"
   Public Overridable Function ModuliDittaDitt(ByVal strDitta As String) As Integer
      Return SytaVan.Stubs.Licenza.Moduli(strDitta, "")
   End Function

   Public Overridable Function ModuliExtDittaDitt(ByVal strDitta As String) As Integer
      Return SytaVan.Stubs.Licenza.Moduli(strDitta, "EXT")
   End Function

   Public Overridable Function ModuliSupDittaDitt(ByVal strDitta As String) As Integer
      Return SytaVan.Stubs.Licenza.Moduli(strDitta, "SUP")
   End Function

   ''' <summary>
   ''' Makes strDitta the company of the program strBn after checking that the company exists and is licensed for
   ''' the modules the program requires; refused, it says why and returns "". Called again for a program it has
   ''' started, after that program's start (its Cambio ditta item), it lets the user pick the company and checks it
   ''' the same way; cancelled or refused, the current company stays. This program keeps no user rights: the user
   ''' counts as supervisor, and bRet tells that there is another company to switch to.
   ''' </summary>
   Public Overridable Function CambioDitta(ByVal oParam As CLE__CLDP, ByVal strDitta As String, ByVal strBn As String, ByVal strX As String,
                                           ByRef Moduli As Integer, ByRef ModuliExt As Integer, ByRef ModuliSup As Integer,
                                           ByRef ModuliSupExt As Integer, ByRef ModuliPtn As Integer, ByRef ModuliPtnExt As Integer,
                                           ByRef bRet As Boolean, ByRef bSupervisore As Boolean) As String
      bRet = False
      bSupervisore = False
      If strDitta = "" Then strDitta = App.Ditta
      If nProgrammiInAvvio = 0 AndAlso lstAvviati.Contains(strBn) Then
         Dim strScelta As String = ScegliDitta(strDitta)
         If strScelta <> strDitta AndAlso DittaAbilitata(strScelta, strBn, Moduli, ModuliExt, ModuliSup, ModuliSupExt, ModuliPtn, ModuliPtnExt) Then strDitta = strScelta
      ElseIf DittaAbilitata(strDitta, strBn, Moduli, ModuliExt, ModuliSup, ModuliSupExt, ModuliPtn, ModuliPtnExt) Then
         lstAvviati.Add(strBn)
      Else
         Return ""
      End If
      bSupervisore = True
      bRet = NTSCInt(App.DbScalar("SELECT COUNT(*) FROM TABANAZ")) > 1
      strDittaAttiva = strDitta
      Return strDitta
   End Function

   ''' <summary>The company the user picks in the lookup window; strDitta when cancelled.</summary>
   Private Function ScegliDitta(ByVal strDitta As String) As String
      Using frm As New FRMZOOM("Ditte", App.DbQuery("SELECT codditt AS Ditta, tb_azrags1 AS [Ragione sociale], tb_azcitta AS [Città] FROM TABANAZ ORDER BY codditt"),
                               strDitta, "", "", "")
         If frm.ShowDialog() <> DialogResult.OK OrElse frm.RigaScelta Is Nothing Then Return strDitta
         Return NTSCStr(frm.RigaScelta(0))
      End Using
   End Function

   ''' <summary>True when strDitta exists and is licensed for the modules of the program strBn; otherwise it says why.</summary>
   Private Function DittaAbilitata(ByVal strDitta As String, ByVal strBn As String, ByVal Moduli As Integer, ByVal ModuliExt As Integer, ByVal ModuliSup As Integer,
                                   ByVal ModuliSupExt As Integer, ByVal ModuliPtn As Integer, ByVal ModuliPtnExt As Integer) As Boolean
      If NTSCInt(App.DbScalar("SELECT COUNT(*) FROM TABANAZ WHERE codditt = @p0", strDitta)) = 0 Then
         App.MsgBoxErr("Ditta '" & strDitta & "' inesistente.")
         Return False
      End If
      If (ModuliDittaDitt(strDitta) And Moduli) <> Moduli OrElse (ModuliExtDittaDitt(strDitta) And ModuliExt) <> ModuliExt OrElse
         (ModuliSupDittaDitt(strDitta) And ModuliSup) <> ModuliSup OrElse
         (SytaVan.Stubs.Licenza.Moduli(strDitta, "SUPEXT") And ModuliSupExt) <> ModuliSupExt OrElse
         (SytaVan.Stubs.Licenza.Moduli(strDitta, "PTN") And ModuliPtn) <> ModuliPtn OrElse
         (SytaVan.Stubs.Licenza.Moduli(strDitta, "PTNEXT") And ModuliPtnExt) <> ModuliPtnExt Then
         App.MsgBoxErr("Programma " & strBn & " non abilitato per la ditta '" & strDitta & "':" & vbCrLf &
                       "la licenza non comprende i moduli richiesti dal programma (chiave di attivazione non valida).")
         Return False
      End If
      Return True
   End Function
#End Region

#Region "Settings"
   Public Function GetSettingBus(ByVal strBus As String, ByVal strSection As String, ByVal strSub As String, ByVal strKey As String,
                                 ByVal strDefault As String, ByVal strX As String, ByVal strY As String) As String
      Dim o As Object = App.DbScalar("SELECT st_value FROM SETTINGS WHERE codditt = @p0 AND st_bus = @p1 AND st_section = @p2 AND st_sub = @p3 AND st_key = @p4",
                                     strDittaAttiva, strBus, strSection, strSub, strKey)
      Return If(o Is Nothing, strDefault, o.ToString)
   End Function

   Public Sub SaveSettingBus(ByVal strBus As String, ByVal strSection As String, ByVal strSub As String, ByVal strKey As String,
                             ByVal value As Object, ByVal strX As String, ByVal strY As String, ByVal strZ As String, ByVal strW As String)
      Dim strValue As String = If(TypeOf value Is Boolean, If(CBool(value), "-1", "0"), NTSCStr(value))
      App.DbExec("INSERT OR REPLACE INTO SETTINGS (codditt, st_bus, st_section, st_sub, st_key, st_value) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                 strDittaAttiva, strBus, strSection, strSub, strKey, strValue)
   End Sub
#End Region

#Region "Codes"
   ''' <summary>
   ''' Looks up a code in a master table: True when it exists, with its description in strDescr and its row in
   ''' dttOut; False (empty description and table) otherwise.
   ''' </summary>
   Public Function ValCodiceDb(ByVal strCode As String, ByVal strDitta As String, ByVal strTable As String, ByVal strType As String,
                               ByRef strDescr As String, ByRef dttOut As DataTable, ByVal strX As String, ByVal strY As String, ByVal strZ As String) As Boolean
      Dim strKey As String, strDesc As String
      Select Case strTable.ToUpper
         Case "TABCAUC" : strKey = "tb_codcauc" : strDesc = "tb_descauc"
         Case "ANAGRA" : strKey = "an_conto" : strDesc = "an_descr1"
         Case "ANAZIVA" : strKey = "ai_anno" : strDesc = "ai_anno"
         Case "TABESCO" : strKey = "tb_codesco" : strDesc = "tb_desesco"
         Case "TABPAGA" : strKey = "tb_codpaga" : strDesc = "tb_despaga"
         Case "TABBANC" : strKey = "tb_codbanc" : strDesc = "tb_desbanc"
         Case "TABVALU" : strKey = "tb_codvalu" : strDesc = "tb_desvalu"
         Case "TABCIVA" : strKey = "tb_codciva" : strDesc = "tb_desciva"
         Case Else : Throw New ArgumentException("ValCodiceDb: tabella non gestita " & strTable)
      End Select
      strDescr = ""
      dttOut = App.DbQuery("SELECT * FROM " & strTable.ToUpper & " WHERE codditt = @p0 AND " & strKey & " = @p1",
                           strDitta, If(IsNumeric(strCode), CObj(NTSCInt(strCode)), strCode))
      If dttOut.Rows.Count = 0 Then Return False
      strDescr = NTSCStr(dttOut.Rows(0)(strDesc))
      Return True
   End Function

   ''' <summary>Decimals of a currency (0 = the company's own).</summary>
   Public Function TrovaNdec(ByVal nValuta As Integer) As Integer
      Dim o As Object = App.DbScalar("SELECT tb_ndec FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = @p1", strDittaAttiva, nValuta)
      Return If(o Is Nothing, App.NDecImporti, NTSCInt(o))
   End Function

   ''' <summary>Hands out the next instance id of a work table (ids of its rows written by one program run).</summary>
   Public Function GetTblInstId(ByVal strTable As String, ByVal bX As Boolean) As Integer
      App.DbExec("INSERT OR IGNORE INTO TBLINSTID (codditt, ti_tabella, ti_lastid) VALUES (@p0, @p1, 0)", strDittaAttiva, strTable)
      App.DbExec("UPDATE TBLINSTID SET ti_lastid = ti_lastid + 1 WHERE codditt = @p0 AND ti_tabella = @p1", strDittaAttiva, strTable)
      Return NTSCInt(App.DbScalar("SELECT ti_lastid FROM TBLINSTID WHERE codditt = @p0 AND ti_tabella = @p1", strDittaAttiva, strTable))
   End Function

   ''' <summary>Removes the rows of instance lId from the work table strTable, where the table exists.</summary>
   Public Sub ResetTblInstId(ByVal strTable As String, ByVal bX As Boolean, ByVal lId As Integer)
      Dim strName As Object = App.DbScalar("SELECT name FROM sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", strTable)
      If strName Is Nothing Then Return
      App.DbExec("DELETE FROM [" & strName.ToString & "] WHERE codditt = @p0 AND instid = @p1", strDittaAttiva, lId)
   End Sub
#End Region

   ''' <summary>The window caption with the company it works on.</summary>
   Public Function SetCaptionDitt(ByVal strDitta As String, ByVal strCaption As String) As String
      Dim n As Integer = strCaption.IndexOf(" - Ditta: ")
      Return If(n >= 0, strCaption.Substring(0, n), strCaption) & " - Ditta: " & strDitta
   End Function

   ''' <summary>
   ''' Starts a program by name: a form of this program (or of the stand-ins) with that name is created,
   ''' initialised (Init) and shown (modal when bModale); any other program gets the stand-in window, which
   ''' shows what it was handed and gives nothing back (strParam comes back "").
   ''' </summary>
   Public Sub RunChild(ByVal strNamespace As String, ByVal strForm As String, ByVal strCaption As String, ByVal strDitta As String,
                       ByVal strX As String, ByVal strBn As String, ByVal oParam As CLE__CLDP, ByRef strParam As String,
                       ByVal bModale As Boolean, ByVal bY As Boolean)
      If strDitta = "" Then strDitta = strDittaAttiva
      Dim tp As Type = GetType(CLE__MENU).Assembly.GetType(strNamespace & "." & strForm, False, True)
      If tp Is Nothing Then
         tp = Array.Find(GetType(SytaVan.Stubs.FRMSTANDIN).Assembly.GetTypes(),
                         Function(t) String.Equals(t.Name, strForm, StringComparison.OrdinalIgnoreCase) AndAlso GetType(Form).IsAssignableFrom(t))
      End If
      Dim frm As Form
      If tp IsNot Nothing AndAlso GetType(Form).IsAssignableFrom(tp) Then
         If oParam Is Nothing Then oParam = New CLE__CLDP
         If strParam <> "" Then oParam.strParam = strParam
         oParam.Ditta = strDitta
         frm = CType(Activator.CreateInstance(tp), Form)
         Dim oFrm As Object = frm
         If Not CBool(oFrm.Init(Me, oParam, strDitta, Nothing)) Then
            frm.Dispose()
            Return
         End If
         If strCaption <> "" Then frm.Text = strCaption
      Else
         frm = New SytaVan.Stubs.FRMSTANDIN(strNamespace & "." & strForm, strCaption, strDitta, DescriviParametri(oParam, strParam))
         strParam = ""
      End If
      If frm.IsDisposed Then Return
      If bModale Then
         frm.ShowDialog()
         frm.Dispose()
      Else
         frm.Show()
      End If
   End Sub

   Private Shared Function DescriviParametri(ByVal oParam As CLE__CLDP, ByVal strParam As String) As String()
      Dim l As New List(Of String)
      If strParam <> "" Then l.Add("strParam = " & strParam)
      If oParam IsNot Nothing Then
         For Each p As Reflection.PropertyInfo In GetType(CLE__CLDP).GetProperties()
            Dim o As Object = p.GetValue(oParam, Nothing)
            If o Is Nothing OrElse o.Equals("") OrElse (TypeOf o Is Decimal AndAlso CDec(o) = 0) Then Continue For
            l.Add("oParam." & p.Name & " = " & If(TypeOf o Is DataSet, "DataSet " & CType(o, DataSet).DataSetName, o.ToString))
         Next
      End If
      Return l.ToArray
   End Function
End Class
