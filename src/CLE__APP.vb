Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' The application object: company, user, folders, formats, prompts and the SQLite database of the program
''' (created on first use from the scripts Database\*.sql beside the program, run in name order).
''' </summary>
Public Class CLE__APP
   ''' <summary>
   ''' Holds only the user's name, which the constructor sets from its argument.
   ''' </summary>
   Public Class CLE__USER
      Public Property Nome As String = ""
   End Class

   ''' <summary>
   ''' The open transaction, or Nothing when there is none. Comando enlists each command in it, so
   ''' DbQuery, DbExec and DbScalar run inside it from BeginTrans until CommitTrans or
   ''' RollbackTrans.
   ''' </summary>
   Private oTrans As SqliteTransaction

   Public ReadOnly Property Conn As SqliteConnection
   Public ReadOnly Property Ditta As String
   Public ReadOnly Property User As New CLE__USER
   Public ReadOnly Property ServerDir As String
   Public ReadOnly Property NetDir As String
   Public ReadOnly Property ChildImageDir As String
   Public ReadOnly Property NDecImporti As Integer
   Public ReadOnly Property FormatImporti As String
   Public ReadOnly Property FormatImpVal As String
   Public ReadOnly Property FormatQta As String = "#,##0.000"
   Public ReadOnly Property FormatSconti As String = "0.00"
   Public ReadOnly Property SO_TYPE As String = "WIN"
   Public Property ErrorLogFile As String
   Public Property InfoError As Object

   Public Sub New(ByVal strDatabase As String, ByVal strDitta As String, ByVal strUser As String)
      ' Sets Italian culture on the calling thread, so numbers formatted on it use a comma as
      ' decimal separator and a point for thousands.
      Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
      Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
      Ditta = strDitta
      User.Nome = strUser
      ' The folder of the assembly itself; the Images folder and the Database scripts are looked
      ' for beside it.
      ServerDir = Path.GetDirectoryName(GetType(CLE__APP).Assembly.Location)
      ChildImageDir = Path.Combine(ServerDir, "Images")
      Dim strFile As String = Path.GetFullPath(strDatabase)
      ' The database's own folder, which also receives the error log.
      NetDir = Path.GetDirectoryName(strFile)
      ErrorLogFile = Path.Combine(NetDir, "SytaVan.log")
      ' Checked before Open, because opening a missing SQLite file creates it empty.
      Dim bNuovo As Boolean = Not File.Exists(strFile)
      Conn = New SqliteConnection("Data Source=" & strFile & ";Version=3;")
      Conn.Open()
      ' Creation must come before the decimals query below, since that query reads TABVALU, which
      ' only exists once the scripts have run.
      If bNuovo Then CreaDatabase(strFile)
      ' Decimals of currency 0 for this company. With no row or a NULL value, DbScalar gives
      ' Nothing and 2 is used instead.
      NDecImporti = NTSCInt(If(DbScalar("SELECT tb_ndec FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = 0", strDitta), 2))
      ' Builds the amount format from the decimals: 2 gives "#,##0.00", 3 gives "#,##0.000", and 0
      ' gives "#,##0" with no point.
      FormatImporti = "#,##0" & If(NDecImporti > 0, "." & New String("0"c, NDecImporti), "")
      FormatImpVal = "#,##0.00"
   End Sub

   ''' <summary>Runs the shipped scripts into a new database; a failed creation leaves no file behind.</summary>
   Private Sub CreaDatabase(ByVal strFile As String)
      Try
         BeginTrans()
         ' Sorting by file name with case ignored makes the run order depend only on the names,
         ' not on the order the folder lists them in.
         Dim strScripts() As String = Directory.GetFiles(Path.Combine(ServerDir, "Database"), "*.sql")
         Array.Sort(strScripts, StringComparer.OrdinalIgnoreCase)
         For Each strScript As String In strScripts
            ' Each script is sent as one command text inside the single creation transaction.
            DbExec(File.ReadAllText(strScript))
         Next
         CommitTrans()
      Catch
         ' oTrans is still Nothing if BeginTrans itself failed, so a rollback is only attempted
         ' for a transaction that started.
         If oTrans IsNot Nothing Then RollbackTrans()
         Conn.Close()
         ' Clearing the pools releases the file so the half-built database can be deleted; the
         ' original exception is then rethrown to the caller.
         SqliteConnection.ClearAllPools()
         File.Delete(strFile)
         Throw
      End Try
   End Sub

#Region "Database"
   Private Function Comando(ByVal strSql As String, ByVal oParams() As Object) As SqliteCommand
      Dim cmd As New SqliteCommand(strSql, Conn, oTrans)
      ' An upper bound of -1 skips the loop when no parameters are passed. Parameters are named by
      ' position, so the first value binds to @p0, the second to @p1.
      For i As Integer = 0 To If(oParams Is Nothing, -1, oParams.Length - 1)
         ' A Nothing argument becomes DBNull so it binds as SQL NULL.
         cmd.Parameters.AddWithValue("@p" & i, If(oParams(i), DBNull.Value))
      Next
      Return cmd
   End Function

   Public Function DbQuery(ByVal strSql As String, ByVal ParamArray oParams() As Object) As DataTable
      Dim dt As New DataTable
      ' The command and the adapter are both disposed after Fill; the returned table keeps the
      ' rows.
      Using cmd As SqliteCommand = Comando(strSql, oParams), da As New SqliteDataAdapter(cmd)
         da.Fill(dt)
      End Using
      Return dt
   End Function

   Public Function DbExec(ByVal strSql As String, ByVal ParamArray oParams() As Object) As Integer
      Using cmd As SqliteCommand = Comando(strSql, oParams)
         Return cmd.ExecuteNonQuery()
      End Using
   End Function

   Public Function DbScalar(ByVal strSql As String, ByVal ParamArray oParams() As Object) As Object
      Using cmd As SqliteCommand = Comando(strSql, oParams)
         Dim o As Object = cmd.ExecuteScalar()
         ' Both a NULL value and a query with no rows reach callers as Nothing, so one Is Nothing
         ' check covers either case.
         Return If(o Is DBNull.Value, Nothing, o)
      End Using
   End Function

   Public Sub BeginTrans()
      ' Commands created after this call join the transaction until CommitTrans or RollbackTrans
      ' clears it.
      oTrans = Conn.BeginTransaction()
   End Sub

   Public Sub CommitTrans()
      oTrans.Commit()
      ' Clearing the field makes later commands run outside any transaction again.
      oTrans = Nothing
   End Sub

   Public Sub RollbackTrans()
      oTrans.Rollback()
      oTrans = Nothing
   End Sub
#End Region

   ''' <summary>Activation key (from the licence stand-in: there is no valid key).</summary>
   Public ReadOnly Property ActKey As SytaVan.Stubs.ChiaveAttivazione
      Get
         Return SytaVan.Stubs.Licenza.ActKey()
      End Get
   End Property

   ''' <summary>The text of a message; the | markers around its variable parts are taken out.</summary>
   Public Function Tr(ByVal frm As Object, ByVal lId As Long, ByVal strText As String) As String
      ' Only the | markers are removed, so "Ditta |X|" becomes "Ditta X", and Nothing gives "".
      Return If(strText, "").Replace("|", "")
   End Function

#Region "Prompts"
   Public Overridable Sub MsgBoxErr(ByVal strMsg As String)
      MessageBox.Show(strMsg, "SytaVan", MessageBoxButtons.OK, MessageBoxIcon.Error)
   End Sub

   Public Overridable Sub MsgBoxInfo(ByVal strMsg As String)
      MessageBox.Show(strMsg, "SytaVan", MessageBoxButtons.OK, MessageBoxIcon.Information)
   End Sub

   Public Overridable Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
      ' Button1 is Yes, so pressing Enter answers Yes.
      Return MessageBox.Show(strMsg, "SytaVan", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
   End Function

   Public Overridable Function MsgBoxInfoYesNo_DefNo(ByVal strMsg As String) As DialogResult
      ' Button2 is No, so pressing Enter answers No.
      Return MessageBox.Show(strMsg, "SytaVan", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
   End Function

   Public Overridable Function MsgBox(ByVal strMsg As String, Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK,
                                      Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
      Return MessageBox.Show(strMsg, "SytaVan", buttons, icon)
   End Function

   ''' <summary>Asks for a text (bPassword hides what is typed); "" when cancelled.</summary>
   Public Overridable Function InputBoxNew(ByVal strPrompt As String, ByVal strDefault As String, Optional ByVal bPassword As Boolean = False) As String
      ' All five controls are disposed when the dialog closes, and the typed text is read before
      ' that happens.
      Using frm As New Form, lb As New Label, ed As New TextBox, cmdOk As New Button, cmdAnnulla As New Button
         frm.Text = "SytaVan"
         frm.FormBorderStyle = FormBorderStyle.FixedDialog
         frm.StartPosition = FormStartPosition.CenterParent
         frm.MinimizeBox = False
         frm.MaximizeBox = False
         frm.ClientSize = New Size(420, 150)
         lb.SetBounds(10, 10, 400, 70)
         lb.Text = strPrompt
         ed.SetBounds(10, 85, 400, 20)
         ed.Text = strDefault
         ed.UseSystemPasswordChar = bPassword
         cmdOk.SetBounds(250, 115, 75, 25)
         cmdOk.Text = "OK"
         cmdOk.DialogResult = DialogResult.OK
         cmdAnnulla.SetBounds(335, 115, 75, 25)
         cmdAnnulla.Text = "Annulla"
         cmdAnnulla.DialogResult = DialogResult.Cancel
         frm.Controls.AddRange(New Control() {lb, ed, cmdOk, cmdAnnulla})
         ' Enter presses OK and Esc presses Annulla; closing the window by other means also gives
         ' Cancel.
         frm.AcceptButton = cmdOk
         frm.CancelButton = cmdAnnulla
         ' A cancelled dialog and a box left empty both return "", so callers cannot tell them
         ' apart.
         Return If(frm.ShowDialog() = DialogResult.OK, ed.Text, "")
      End Using
   End Function
#End Region
End Class
