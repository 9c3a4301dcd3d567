' Stands in for DevExpress (DevExpress.Utils, DevExpress.LookAndFeel), which cannot be had here: the appearance
' objects and enumerations that the designer code sets, kept as plain values and read by the controls of this folder.
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils
   Public Enum DefaultBoolean
      [True] = 0
      [False] = 1
      [Default] = 2
   End Enum

   Public Enum HorzAlignment
      [Default] = 0
      Near = 1
      Center = 2
      Far = 3
   End Enum

   Public Enum VertAlignment
      [Default] = 0
      Top = 1
      Center = 2
      Bottom = 3
   End Enum

   Public Enum WordWrap
      [Default] = 0
      Wrap = 1
      NoWrap = 2
   End Enum

   Public Enum ToolTipIconType
      None = 0
      Application = 1
      Asterisk = 2
      [Error] = 3
      Exclamation = 4
      Hand = 5
      Information = 6
      Question = 7
      Warning = 8
   End Enum

   Public Class AppearanceOptions
      Public Property UseBackColor As Boolean
      Public Property UseForeColor As Boolean
      Public Property UseFont As Boolean
      Public Property UseImage As Boolean
      Public Property UseTextOptions As Boolean
      Public Property UseBorderColor As Boolean
   End Class

   Public Class TextOptions
      Public Property HAlignment As HorzAlignment = HorzAlignment.Default
      Public Property VAlignment As VertAlignment = VertAlignment.Default
      Public Property WordWrap As WordWrap = WordWrap.Default
   End Class

   ''' <summary>Colours, font and alignment of a control or a part of it; Changed tells the owner to repaint.</summary>
   Public Class AppearanceObject
      Private clrBack As Color = Color.Empty
      Private clrFore As Color = Color.Empty
      Private fntFont As Font
      Public ReadOnly Property Options As New AppearanceOptions
      Public ReadOnly Property TextOptions As New TextOptions
      Public Property GradientMode As LinearGradientMode = LinearGradientMode.Horizontal
      ''' <summary>
      ''' Image and BorderColor are plain properties in this stub. In DevExpress, setting them also
      ''' sets Options.UseImage or Options.UseBorderColor and raises Changed; this stub does
      ''' neither.
      ''' </summary>
      Public Property Image As Image
      Public Property BackColor2 As Color = Color.Empty
      Public Property BorderColor As Color = Color.Empty
      Public Event Changed As EventHandler

      Public Property BackColor As Color
         Get
            Return clrBack
         End Get
         Set(value As Color)
            clrBack = value
            Options.UseBackColor = True
            RaiseEvent Changed(Me, EventArgs.Empty)
         End Set
      End Property

      Public Property ForeColor As Color
         Get
            Return clrFore
         End Get
         Set(value As Color)
            clrFore = value
            Options.UseForeColor = True
            RaiseEvent Changed(Me, EventArgs.Empty)
         End Set
      End Property

      Public Property Font As Font
         Get
            Return fntFont
         End Get
         Set(value As Font)
            fntFont = value
            Options.UseFont = True
            RaiseEvent Changed(Me, EventArgs.Empty)
         End Set
      End Property
   End Class

   Public Class AppearanceObjectEx
      Inherits AppearanceObject
   End Class
End Namespace

Namespace DevExpress.LookAndFeel
   Public Enum LookAndFeelStyle
      Flat = 0
      UltraFlat = 1
      Style3D = 2
      Office2003 = 3
      Skin = 4
   End Enum

   Public Class UserLookAndFeel
      Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Flat
      Public Property UseDefaultLookAndFeel As Boolean = True
      Public Property SkinName As String = ""
   End Class
End Namespace
