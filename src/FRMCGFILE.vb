' Child form that asks for the path of an existing file and reports whether the user confirmed it.
' Init must run first, because it sets oMenu and oApp, which Load and every handler use. On load,
' the text box is filled with the last file saved in the "BSCGPRIN/RECENT" setting. The browse
' button can replace that value, and OK checks the path before saving it back under the same keys.
' After the form closes, the caller reads bOk and edFile.Text.
Option Strict Off
Option Explicit On

Imports SytaVan.CLN__STD
Imports System.ComponentModel

Partial Public Class FRMCGFILE
   Inherits FRM__CHIL
   '---------------------------------------------------------------------------------------
   Public oCallParams As CLE__CLDP
   ''' <summary>
   ''' Becomes True only when OK passes both checks, so closing by any other route leaves it False.
   ''' </summary>
   Public bOk As Boolean = False
   '---------------------------------------------------------------------------------------
   Public Function Init(ByRef Menu As CLE__MENU, _
                        ByRef Param As CLE__CLDP, _
               Optional ByVal Ditta As String = "", _
               Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
      '--------------------------------------------------------------------------------------------------------
      oMenu = Menu
      oApp = oMenu.App
      oCallParams = Param
      ' An empty Ditta argument falls back to the application's current value.
      If Ditta <> "" Then
         DittaCorrente = Ditta
      Else
         DittaCorrente = oApp.Ditta
      End If
      GctlTipoDoc = ""
      '
      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Set after InitializeComponent, so the designed size becomes the smallest size the form can
      ' be resized to.
      MinimumSize = Size
      '
      Init = True
      '
   End Function
   '---------------------------------------------------------------------------------------
   Public Overridable Sub InitControls()
      Dim sErr As String
      ' The False/True calls bracket the setup and are always paired, because the Try block
      ' catches any error before the closing call runs.
      InitControlsBeginEndInit(Me, False)
      Try
         edFile.NTSSetParam(oMenu, oApp.Tr(Me, 128230022883178832, "File"), 500, True)
         '
         edFile.NTSForzaVisZoom = True
         '
         NTSScriptExec("InitControls", Me, Nothing)
      Catch ex As Exception
         sErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
      InitControlsBeginEndInit(Me, True)
   End Sub
   '---------------------------------------------------------------------------------------------------------------
   Public Overridable Sub FRMCGSPRO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      Try
         InitControls()
         ' The "" argument is the default when nothing has been saved yet, so the text box starts
         ' empty.
         edFile.Text = oMenu.GetSettingBus("BSCGPRIN", "RECENT", ".", "UltimoFile", "", " ", "")
         ' Rules and defaults are applied after the saved path is loaded.
         GctlSetRoules()
         GctlApplicaDefaultValue(False)

      Catch excp As Exception
         Dim sErr As String
         sErr = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub
   '-------------------------------------------------------------------------------------------
   Public Overridable Sub edFile_ButtonClick(ByVal sender As Object, _
                                 ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles edFile.ButtonClick
      Dim Sfd As NTSOpenFileDialog = Nothing
      Try
         Sfd = New NTSOpenFileDialog
         Sfd.CheckFileExists = True
         Sfd.Filter = "Tutti i File  (*.*)|*.*"
         Sfd.oMenu = oMenu
         Sfd.ShowDialog()
         ' A cancelled dialog returns an empty FileName, so the previous path is kept.
         If Sfd.FileName <> "" Then
            edFile.Text = Sfd.FileName
         End If
      Catch excp As Exception
         Dim sErr As String
         sErr = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      Finally
         If Not Sfd Is Nothing Then
            ' The Finally block disposes the dialog even when showing it throws.
            Sfd.Dispose()
         End If
         Sfd = Nothing
      End Try
   End Sub

   Public Overridable Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
      Try
         ' A path of only spaces counts as empty, but the existence check below uses the untrimmed
         ' text.
         If edFile.Text.Trim() = "" Then
            oApp.MsgBoxErr(oApp.Tr(Me, 128097000029932495, "Inserire il nome del file"))
         Else
            If System.IO.File.Exists(edFile.Text) = False Then
               oApp.MsgBoxErr(oApp.Tr(Me, 128097010304267625, "File inesistente"))
            Else
               ' Saved under the same keys read in Load, so the next opening shows this file.
               oMenu.SaveSettingBus("BSCGPRIN", "RECENT", ".", "UltimoFile", edFile.Text, " ", "NS.", "...", "...")
               bOk = True
               Me.Close()
            End If
         End If
      Catch excp As System.Exception
         Dim sErr As String
         sErr = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
      Try
         ' Clears any earlier result so Cancel always reports no selection.
         bOk = False
         Me.Close()
      Catch excp As Exception
         Dim sErr As String
         sErr = GestError(excp, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub
End Class
