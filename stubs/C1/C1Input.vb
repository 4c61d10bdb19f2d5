' Small stand-in for the ComponentOne input controls C1TextBox, C1DropDownControl, C1NumericEdit,
' C1DateEdit, C1Button and C1CheckBox (namespace C1.Win.C1Input), which no registry serves. They
' are built on the standard Windows Forms TextBox, Button and CheckBox. Only the members that the
' program calls are here.
Namespace C1.Win.C1Input

    ''' <summary>
    ''' Imitates the ComponentOne input controls on plain Windows Forms controls. C1TextBox keeps a
    ''' typed value and coerces assigned or typed text to DataType, parsing in the current culture,
    ''' so empty text becomes 0 for numbers and Nothing for dates. It raises ValueChanged only when
    ''' the value changes. It rewrites Text with CustomFormat, or "G" for dates, when Value is set
    ''' or the box is left. The visual style, calculator and calendar properties are only stored and
    ''' change nothing here.
    ''' </summary>
    Public Enum VisualStyle : [System] : Office2007Blue : End Enum
    Public Enum FormatTypeEnum : DateTime : CustomFormat : End Enum
    Public Enum DropDownControlButtonFlags : None = 0 : End Enum

    ''' <summary>A text box whose Value is typed as DataType and shown with CustomFormat.</summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Private _value As Object, _showing As Boolean

        Public Event ValueChanged As EventHandler

        Public Property CustomFormat As String = ""
        Public Property FormatType As FormatTypeEnum
        Public Property DataType As Type = GetType(String)
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Property Value As Object
            Get
                Return If(DataType Is GetType(String), Text, _value)
            End Get
            Set(value As Object)
                SetValue(Coerce(value))
                ShowValue()
            End Set
        End Property

        ''' <summary>Strings are parsed in the current culture; an empty text is 0 for numbers and Nothing for dates.</summary>
        Private Function Coerce(v As Object) As Object
            If v Is Nothing OrElse IsDBNull(v) OrElse DataType Is GetType(String) Then Return If(IsDBNull(v), Nothing, v)
            If TypeOf v Is String Then
                If DataType Is GetType(Date) Then Return If(CStr(v).Trim() = "", Nothing, CObj(Date.Parse(CStr(v))))
                v = If(CStr(v).Trim() = "", 0, Double.Parse(CStr(v), Globalization.NumberStyles.Any))
            End If
            Return Convert.ChangeType(v, DataType)
        End Function

        Private Sub SetValue(v As Object)
            If Equals(v, _value) Then Return
            _value = v
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowValue()
            Dim fmt = If(CustomFormat <> "", CustomFormat, If(TypeOf _value Is Date, "G", Nothing))
            _showing = True
            Text = If(TypeOf _value Is IFormattable, DirectCast(_value, IFormattable).ToString(fmt, Nothing), If(_value?.ToString(), ""))
            _showing = False
        End Sub

        ''' <summary>Typed text becomes the value as soon as it parses, so Value is current before the control is left.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _showing AndAlso DataType IsNot GetType(String) Then
                Try
                    SetValue(Coerce(Text))
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                End Try
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If DataType IsNot GetType(String) Then ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class C1DropDownControl
        Inherits C1TextBox

        Public Property ImagePadding As Padding
        Public Property VisibleButtons As DropDownControlButtonFlags
    End Class

    Public Class CalculatorSettings
        Public Property BackColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    Public Class CalendarSettings
        Public Property DayNameLength As Integer
    End Class

    Public Class C1NumericEdit
        Inherits C1DropDownControl

        Public Sub New()
            DataType = GetType(Double)
            Value = 0
        End Sub

        Public ReadOnly Property Calculator As New CalculatorSettings
    End Class

    Public Class C1DateEdit
        Inherits C1DropDownControl

        Public Sub New()
            DataType = GetType(Date)
        End Sub

        Public Property AllowSpinLoop As Boolean
        Public ReadOnly Property Calendar As New CalendarSettings
    End Class

    Public Class C1Button
        Inherits Button
        Implements ISupportInitialize

        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class

    Public Class C1CheckBox
        Inherits CheckBox
        Implements ISupportInitialize

        Public Property BorderColor As Color
        Public Property BorderStyle As BorderStyle
        Public Property VisualStyle As VisualStyle

        ''' <summary>The check state as a value; Nothing is unchecked.</summary>
        Public Property Value As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso CBool(value)
            End Set
        End Property

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class
End Namespace
