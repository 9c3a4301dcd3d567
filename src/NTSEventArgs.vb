''' <summary>
''' Data of a request that an entity sends to its form (CLE__BASN.RemoteEvent) or that a field sends when
''' the user asks for its zoom (NTSZoomGest). TipoEvento holds one or more "KEY______:value" parts joined by "|";
''' the form writes its answer into RetValue.
''' </summary>
Public Class NTSEventArgs
   Inherits EventArgs

   Private ReadOnly strTipoEvento As String
   Private ReadOnly strMessage As String
   Public Property RetValue As String = ""
   Public Property ZoomHandled As Boolean = False

   Public Sub New(ByVal TipoEvento As String, ByVal Message As String)
      strTipoEvento = If(TipoEvento, "")
      strMessage = If(Message, "")
   End Sub

   Public ReadOnly Property TipoEvento As String
      Get
         Return strTipoEvento
      End Get
   End Property

   Public ReadOnly Property Message As String
      Get
         Return strMessage
      End Get
   End Property
End Class
