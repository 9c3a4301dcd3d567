Imports System.Globalization
Imports System.IO

''' <summary>Conversions, error handling and constants shared by every program.</summary>
Public Module CLN__STD
   ''' <summary>Edition constant: this is not the reduced edition.</summary>
   Public ReadOnly FRIENDLY As Boolean = False
   ''' <summary>Maximum length of a document/protocol/open-item series.</summary>
   Public ReadOnly SerieMaxLen As Integer = 10

   ''' <summary>The date NTSCDate gives for an empty or invalid value.</summary>
   Public ReadOnly dtMinima As New Date(1900, 1, 1)

   ''' <summary>
   ''' Handles an error of a program: writes it to the error log, shows it (through the form's oApp when it has
   ''' one) and returns the message.
   ''' </summary>
   Public Function GestError(ByVal ex As Exception, ByVal frm As Object, Optional ByVal strMsg As String = "",
                             Optional ByVal oInfoError As Object = Nothing, Optional ByVal strLogFile As String = "",
                             Optional ByVal bShow As Boolean = True) As String
      Dim strErr As String = If(strMsg <> "", strMsg & vbCrLf, "") & ex.Message
      Dim strFrm As String = If(TypeOf frm Is Control, CType(frm, Control).Name, If(frm Is Nothing, "", frm.GetType.Name))
      If strLogFile <> "" Then
         Try
            File.AppendAllText(strLogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & strFrm & "] " & strErr & vbCrLf & ex.ToString & vbCrLf)
         Catch exLog As IOException
         End Try
      End If
      If bShow Then
         Dim oApp As CLE__APP = Nothing
         If frm IsNot Nothing Then
            Dim p As Reflection.PropertyInfo = frm.GetType.GetProperty("oApp")
            If p IsNot Nothing Then
               oApp = TryCast(p.GetValue(frm, Nothing), CLE__APP)
            Else
               Dim f As Reflection.FieldInfo = frm.GetType.GetField("oApp")
               If f IsNot Nothing Then oApp = TryCast(f.GetValue(frm), CLE__APP)
            End If
         End If
         If oApp IsNot Nothing Then
            oApp.MsgBoxErr(strErr)
         Else
            MessageBox.Show(strErr, "SytaVan", MessageBoxButtons.OK, MessageBoxIcon.Error)
         End If
      End If
      Return strErr
   End Function

   Public Function NTSCStr(ByVal value As Object) As String
      If value Is Nothing OrElse value Is DBNull.Value Then Return ""
      Return value.ToString
   End Function

   Public Function NTSCDec(ByVal value As Object) As Decimal
      If value Is Nothing OrElse value Is DBNull.Value Then Return 0D
      If TypeOf value Is Boolean Then Return If(CBool(value), -1D, 0D)
      Try
         Return If(IsNumeric(value), CDec(value), 0D)
      Catch ex As OverflowException
         Return 0D
      End Try
   End Function

   ''' <summary>Whole part of a number (0 for empty or non-numeric values).</summary>
   Public Function NTSCInt(ByVal value As Object) As Integer
      Try
         Return CInt(Decimal.Truncate(NTSCDec(value)))
      Catch ex As OverflowException
         Return 0
      End Try
   End Function

   ''' <summary>A date from a date, a dd/MM/yyyy text or a database value; empty or invalid gives 01/01/1900.</summary>
   Public Function NTSCDate(ByVal value As Object) As Date
      If TypeOf value Is Date Then Return CDate(value)
      Dim d As Date
      If Date.TryParse(NTSCStr(value), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
      Return dtMinima
   End Function

   ''' <summary>A date as literal for DataTable.Select / RowFilter expressions.</summary>
   Public Function CDataSQL(ByVal value As Object) As String
      Return "#" & NTSCDate(value).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "#"
   End Function

   ''' <summary>A text as quoted literal (apostrophes doubled).</summary>
   Public Function CStrSQL(ByVal value As Object) As String
      Return "'" & NTSCStr(value).Replace("'", "''") & "'"
   End Function

   ''' <summary>Rounds to nDecimali decimals (halves away from zero).</summary>
   Public Function ArrDblEcc(ByVal value As Decimal, ByVal nDecimali As Integer) As Decimal
      Return Math.Round(value, Math.Max(0, Math.Min(nDecimali, 28)), MidpointRounding.AwayFromZero)
   End Function

   ''' <summary>The series cut to SerieMaxLen characters.</summary>
   Public Function TestSerieMaxLen(ByVal strSerie As String, ByVal bX As Boolean) As String
      strSerie = NTSCStr(strSerie)
      Return If(strSerie.Length > SerieMaxLen, strSerie.Substring(0, SerieMaxLen), strSerie)
   End Function

   ''' <summary>A date text as the date editors show it.</summary>
   Public Function IntSetDate(ByVal strDate As String) As String
      Return NTSCDate(strDate).ToShortDateString
   End Function

   ''' <summary>True in the second (touch) interface, which this build does not have.</summary>
   Public Function IsBis() As Boolean
      Return False
   End Function

   ''' <summary>Customisation hook: no custom class replaces a method in this build, so the caller goes on.</summary>
   Public Function CheckInvokeCustomFunction(ByVal oCustom As Object, ByVal frm As Form, ByVal method As Reflection.MethodBase,
                                             ByVal oParams As Object, ByRef oRet As Object) As Boolean
      Return False
   End Function
End Module
