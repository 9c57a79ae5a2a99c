' Stand-in for DevComponents DotNetBar, which no package registry serves: only the types and
' members that pelvoZo's forms use, built on their Windows Forms counterparts. Purely visual
' settings (styles, colour tables, symbols, shapes, corner types) are plain properties.
Imports System.Text.RegularExpressions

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

    ''' <summary>
    ''' Its colours, corner type and class are only stored: nothing here paints them, while
    ''' DotNetBar draws a control's background and border from these settings.
    ''' </summary>
    Public Class ElementStyle
        Public Property CornerType As eCornerType
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property [Class] As String
    End Class

    Public Class OfficeForm
        Inherits Form
        ''' <summary>
        ''' EnableGlass is stored only, so the form always looks like a plain Windows Forms form in
        ''' this stub, unlike DotNetBar's OfficeForm, which can draw glass when it is set.
        ''' </summary>
        Public Property EnableGlass As Boolean
    End Class

    Public Class ButtonX
        Inherits Button
        Private ReadOnly Tips As New ToolTip()
        Private TooltipText As String

        Public Property ColorTable As eButtonColor
        Public Property CustomColorName As String
        ''' <summary>
        ''' EnableMarkup is stored only, so the button draws its text as it stands and any markup
        ''' tags show literally, whereas DotNetBar renders them as formatting when this is on.
        ''' </summary>
        Public Property EnableMarkup As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property SubItemsExpandWidth As Integer
        ''' <summary>
        ''' The symbol and its colour, size and set are stored but never drawn in this stub, unlike
        ''' DotNetBar, which paints the symbol on the button.
        ''' </summary>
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
            ' This stub opens the standard ColorDialog on every click and ignores
            ' AutoExpandOnClick, unlike DotNetBar, which drops down its own colour popup and
            ' expands on click only when AutoExpandOnClick is set.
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

        ' Mono's RichTextBox writes broken RTF for text beyond ASCII and for braces, and when it
        ' reads, it drops double-byte \'hh pairs and gives one-character pieces the style before
        ' them. So this control writes and reads RTF itself: the fonts, sizes, styles and colours of
        ' its text, the text beyond ASCII as \u escapes, \'hh bytes through the code page that the
        ' RTF names. Like the Windows control it ends the RTF with a paragraph mark and drops that
        ' mark on reading. Mono reports the last character's format as the one before it, so a
        ' format given to the last character alone is not kept.
        Public Shadows Property Rtf As String
            Get
                Return WriteRtf()
            End Get
            Set(value As String)
                ReadRtf(value)
            End Set
        End Property

        Private Structure RunStyle
            Dim FontIndex, ColorIndex As Integer
            Dim Size As Single
            Dim Bold, Italic, Underline, Strikeout As Boolean
        End Structure

        Private Shared Function Decode(s As String, enc As Global.System.Text.Encoding) As String
            s = Regex.Replace(s, "(\\'[0-9a-fA-F]{2})+", Function(m) enc.GetString(m.Value.Split({"\'"}, StringSplitOptions.RemoveEmptyEntries).Select(Function(h) Convert.ToByte(h, 16)).ToArray()))
            Return Regex.Replace(s, "\\u(-?\d+)\??", Function(m) ChrW(CInt(m.Groups(1).Value) And &HFFFF))
        End Function

        Private Sub ReadRtf(value As String)
            Dim CodePage = Regex.Match(value, "\\ansicpg(\d+)")
            Dim enc = Global.System.Text.Encoding.GetEncoding(If(CodePage.Success, CInt(CodePage.Groups(1).Value), 1252))
            Dim fonts As New Dictionary(Of Integer, String)
            For Each m As Match In Regex.Matches(value, "\{\\f(\d+)(?:\\[a-z]+-?\d* ?)* ?([^;{}]*);")
                fonts(CInt(m.Groups(1).Value)) = Decode(m.Groups(2).Value, enc)
            Next
            Dim colors = Regex.Match(value, "\{\\colortbl([^}]*)\}").Groups(1).Value.Split(";"c).Select(
                Function(c) Regex.Matches(c, "\d+").Cast(Of Match)().Select(Function(n) CInt(n.Value)).ToArray()).ToList()

            Dim content As New Global.System.Text.StringBuilder(), runs As New List(Of KeyValuePair(Of Integer, RunStyle))
            Dim style As New RunStyle With {.Size = 12}, stack As New Stack(Of RunStyle), bytes As New List(Of Byte)
            Dim skipDepth = Integer.MaxValue, groupStart = False, skip = 0, uc = 1
            Dim Add = Sub(s As String)
                          If runs.Count = 0 OrElse Not runs.Last().Value.Equals(style) Then runs.Add(New KeyValuePair(Of Integer, RunStyle)(content.Length, style))
                          content.Append(s)
                      End Sub
            For Each t As Match In Regex.Matches(value, "\\([a-z]+)(-?\d+)? ?|\\'([0-9a-fA-F]{2})|\\([^a-z'])|([{}])|([^\\{}\r\n]+)")
                Dim skipping = stack.Count >= skipDepth
                If t.Groups(3).Success Then
                    If skip > 0 Then skip -= 1 Else If Not skipping Then bytes.Add(Convert.ToByte(t.Groups(3).Value, 16))
                    Continue For
                End If
                If bytes.Count > 0 Then Add(enc.GetString(bytes.ToArray())) : bytes.Clear()
                Dim word = If(t.Groups(1).Success, t.Groups(1).Value, t.Groups(4).Value)
                If groupStart AndAlso {"*", "fonttbl", "colortbl", "stylesheet", "info", "pict", "header", "footer"}.Contains(word) Then skipDepth = stack.Count
                groupStart = False
                Dim param = If(t.Groups(2).Success, CInt(t.Groups(2).Value), -1)
                If t.Groups(5).Value = "{" Then
                    stack.Push(style)
                    groupStart = True
                ElseIf t.Groups(5).Value = "}" Then
                    If stack.Count > 0 Then style = stack.Pop()
                    If stack.Count < skipDepth Then skipDepth = Integer.MaxValue
                ElseIf skipping Then
                ElseIf t.Groups(6).Success Then
                    Dim piece = t.Groups(6).Value.Substring(Math.Min(skip, t.Groups(6).Length))
                    skip = Math.Max(0, skip - t.Groups(6).Length)
                    If piece <> "" Then Add(piece)
                ElseIf t.Groups(4).Success Then
                    If "\{}".Contains(word) Then Add(word)
                Else
                    Select Case word
                        Case "par", "line" : Add(vbLf)
                        Case "tab" : Add(vbTab)
                        Case "u" : Add(ChrW(param And &HFFFF)) : skip = uc
                        Case "uc" : uc = param
                        Case "plain" : style = New RunStyle With {.Size = 12}
                        Case "f" : style.FontIndex = param
                        Case "fs" : style.Size = param / 2.0F
                        Case "cf" : style.ColorIndex = param
                        Case "b" : style.Bold = param <> 0
                        Case "i" : style.Italic = param <> 0
                        Case "ul" : style.Underline = param <> 0
                        Case "ulnone" : style.Underline = False
                        Case "strike" : style.Strikeout = param <> 0
                    End Select
                End If
            Next
            If bytes.Count > 0 Then Add(enc.GetString(bytes.ToArray()))

            MyBase.Text = content.ToString()
            For k = 0 To runs.Count - 1
                Dim run = runs(k).Value, start = runs(k).Key
                Dim length = If(k + 1 < runs.Count, runs(k + 1).Key, content.Length) - start
                If length <= 0 Then Continue For
                [Select](start, length)
                SelectionFont = New Font(If(fonts.ContainsKey(run.FontIndex), fonts(run.FontIndex), Font.Name), run.Size,
                    CType(If(run.Bold, FontStyle.Bold, 0) + If(run.Italic, FontStyle.Italic, 0) + If(run.Underline, FontStyle.Underline, 0) + If(run.Strikeout, FontStyle.Strikeout, 0), FontStyle))
                Dim rgb = If(run.ColorIndex < colors.Count, colors(run.ColorIndex), {})
                SelectionColor = If(rgb.Length = 3, Color.FromArgb(rgb(0), rgb(1), rgb(2)), ForeColor)
            Next
            If Text.EndsWith(vbLf) Then
                [Select](TextLength - 1, 1)
                SelectedText = ""
            End If
            [Select](0, 0)
        End Sub

        ' One run for each change of font, style or colour.
        Private Function WriteRtf() As String
            Dim fonts As New List(Of String), colors As New List(Of Integer), body As New Global.System.Text.StringBuilder()
            Dim content = Text, start = SelectionStart, length = SelectionLength, run As String = ""
            For i = 0 To content.Length - 1
                ' Each character is selected in turn while the Rtf getter runs, so
                ' SelectionChanged handlers fire once per character; reading the Windows
                ' RichTextBox's Rtf does not move the selection.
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
        ''' <summary>
        ''' WatermarkText and PreventEnterBeep are stored only: an empty box shows no watermark in
        ''' this stub, unlike DotNetBar's TextBoxX, which draws that text.
        ''' </summary>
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
        ''' <summary>
        ''' ShowUpDown is stored only; the NumericUpDown base always shows its spin buttons, whereas
        ''' DotNetBar's IntegerInput hides them when this is False.
        ''' </summary>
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
