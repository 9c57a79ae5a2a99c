' Stand-in for DevComponents DotNetBar, which no package registry serves: only the types and
' members that pelvoZo's forms use, built on their Windows Forms counterparts. Purely visual
' settings (styles, colour tables, symbols, shapes, corner types) are plain properties.

Namespace DevComponents.DotNetBar
    Public Enum eCornerType
        Square
    End Enum

    Public Enum eButtonColor
        Flat
        Office2007WithBackground
    End Enum

    Public Enum eDotNetBarStyle
        VS2005
        Office2010
    End Enum

    Public Enum eShortcut
        None
        F2
    End Enum

    Public Enum eSymbolSet
        Awesome
        Material
    End Enum

    Public Class RoundRectangleShapeDescriptor
    End Class

    Public Class ElementStyle
        Public Property CornerType As eCornerType
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property [Class] As String
    End Class

    Public Class OfficeForm
        Inherits Form
        Public Property EnableGlass As Boolean
    End Class

    Public Class ButtonX
        Inherits Button
        Private ReadOnly Tips As New ToolTip()
        Private TooltipText As String

        Public Property ColorTable As eButtonColor
        Public Property CustomColorName As String
        Public Property EnableMarkup As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property SubItemsExpandWidth As Integer
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property SymbolSet As eSymbolSet
        Public Property Shape As RoundRectangleShapeDescriptor

        Public Property Tooltip As String
            Get
                Return TooltipText
            End Get
            Set(value As String)
                TooltipText = value
                Tips.SetToolTip(Me, value)
            End Set
        End Property

        ' Raises Click even while the button is hidden, which Button.PerformClick does not.
        Public Shadows Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub
    End Class

    Public Class ColorPickerButton
        Inherits ButtonX
        Private SelectedColorValue As Color

        Public Event SelectedColorChanged As EventHandler
        Public Property AutoExpandOnClick As Boolean
        Public Property SelectedColorImageRectangle As Rectangle

        Public Property SelectedColor As Color
            Get
                Return SelectedColorValue
            End Get
            Set(value As Color)
                SelectedColorValue = value
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog With {.Color = SelectedColor}
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then SelectedColor = dlg.Color
            End Using
        End Sub
    End Class

    Public Class LabelX
        Inherits Label
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Public Class RichTextBoxEx
        Inherits RichTextBox
        Public ReadOnly Property BackgroundStyle As New ElementStyle

        Public Property BackColorRichTextBox As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property
    End Class

    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkText As String
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle
        ' Kept but not applied, so the ComboBox draws its items itself.
        Public Shadows Property DrawMode As DrawMode
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
    End Class
End Namespace

Namespace DevComponents.Editors
    Public Class InputButtonSettings
        Public Property Shortcut As DevComponents.DotNetBar.eShortcut
    End Class

    Public Class IntegerInput
        Inherits NumericUpDown
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property ShowUpDown As Boolean

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = value
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property
    End Class
End Namespace
