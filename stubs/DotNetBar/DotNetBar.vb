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

        ' Mono's RichTextBox writes broken RTF for text beyond ASCII and for braces, and drops
        ' double-byte \'hh pairs when it reads, so this control writes its own RTF (text beyond
        ' ASCII as \u escapes) and reads \'hh runs through the code page that the RTF names. Like
        ' the Windows control it ends the RTF with a paragraph mark and drops that mark on reading.
        Public Shadows Property Rtf As String
            Get
                Return WriteRtf()
            End Get
            Set(value As String)
                Dim CodePage = Global.System.Text.RegularExpressions.Regex.Match(value, "\\ansicpg(\d+)")
                Dim enc = Global.System.Text.Encoding.GetEncoding(If(CodePage.Success, CInt(CodePage.Groups(1).Value), 1252))
                MyBase.Rtf = Global.System.Text.RegularExpressions.Regex.Replace(value, "(\\'[0-9a-fA-F]{2})+",
                    Function(m) Escape(enc.GetString(m.Value.Split({"\'"}, StringSplitOptions.RemoveEmptyEntries).Select(Function(h) Convert.ToByte(h, 16)).ToArray())))
                If Text.EndsWith(vbLf) Then
                    [Select](TextLength - 1, 1)
                    SelectedText = ""
                End If
            End Set
        End Property

        ' One run for each change of font, style or colour.
        Private Function WriteRtf() As String
            Dim fonts As New List(Of String), colors As New List(Of Integer), body As New Global.System.Text.StringBuilder()
            Dim content = Text, start = SelectionStart, length = SelectionLength, run As String = ""
            For i = 0 To content.Length - 1
                [Select](i, 1)
                Dim f = If(SelectionFont, Font), c = SelectionColor.ToArgb()
                If Not fonts.Contains(f.Name) Then fonts.Add(f.Name)
                If Not colors.Contains(c) Then colors.Add(c)
                Dim format = String.Format("\f{0}\fs{1}{2}{3}{4}{5}\cf{6} ", fonts.IndexOf(f.Name), CInt(f.SizeInPoints * 2),
                    If(f.Bold, "\b", "\b0"), If(f.Italic, "\i", "\i0"), If(f.Underline, "\ul", "\ulnone"), If(f.Strikeout, "\strike", "\strike0"), colors.IndexOf(c) + 1)
                If format <> run Then body.Append(format)
                run = format
                body.Append(Escape(content(i)))
            Next
            [Select](start, length)
            Return "{\rtf1\ansi\ansicpg949\deff0{\fonttbl" & String.Concat(fonts.Select(Function(n, k) "{\f" & k & "\fnil " & Escape(n) & ";}")) &
                "}{\colortbl;" & String.Concat(colors.Select(Function(k) String.Format("\red{0}\green{1}\blue{2};", Color.FromArgb(k).R, Color.FromArgb(k).G, Color.FromArgb(k).B))) &
                "}\uc1\pard " & body.ToString() & "\par}"
        End Function

        Private Shared Function Escape(s As String) As String
            Dim result As New Global.System.Text.StringBuilder()
            For Each ch In s
                Select Case ch
                    Case "\"c, "{"c, "}"c
                        result.Append("\" & ch)
                    Case vbLf
                        result.Append("\par ")
                    Case vbTab
                        result.Append("\tab ")
                    Case Else
                        If AscW(ch) < 128 Then result.Append(ch) Else result.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                End Select
            Next
            Return result.ToString()
        End Function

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
