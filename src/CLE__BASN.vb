''' <summary>
''' Base of the business entities: the channel through which an entity asks its form for a value or a dialog.
''' </summary>
Public Class CLE__BASN
   Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)

   ''' <summary>Raises RemoteEvent and hands back what the form answered.</summary>
   Protected Function ThrowRemoteEvent(ByVal strTipoEvento As String, Optional ByVal strMessage As String = "") As String
      Dim e As New NTSEventArgs(strTipoEvento, strMessage)
      RaiseEvent RemoteEvent(Me, e)
      Return e.RetValue
   End Function
End Class

Public Class CLE__BASE
   Public Enum Stato_Documento
      Browse = 0
      Nuovo = 1
      Modifica = 2
   End Enum
End Class
