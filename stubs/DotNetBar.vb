' Stand-in for DevComponents.DotNetBar, a commercial control library that no registry here serves:
' plain Windows Forms controls with only the members that the parts' designers and code use.
Namespace DevComponents.DotNetBar

    Public Enum eButtonColor
        BlueWithBackground
        OrangeWithBackground
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Office2010
    End Enum

    Public Enum eStyle
        Metro
        VisualStudio2010Blue
        Office2010Black
    End Enum

    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property ImageTextSpacing As Integer
        Public Property Style As eDotNetBarStyle

        ''' <summary>
        ''' Draws its own text, as the real control does: Mono's Button leaves out a line of text
        ''' that is taller than its inner rectangle.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText),
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    Public Class StyleManager
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property ManagerColorTint As Color
        Public Property ManagerStyle As eStyle
    End Class

    Public Class MessageBoxEx
        Public Shared Function Show(ByVal text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
    End Class

End Namespace
