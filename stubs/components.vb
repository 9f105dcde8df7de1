' Stand-in for the qualafen.data.components styled controls (the maker's framework, not shipped
' here): the styled Windows Forms controls, their style/security/validation enums, and the
' SetDataBinding helpers the library's controls call. Only what the library's files use is here.
' The look is plain: no gradients; the only custom painting is a disabled label's colour, a panel
' border and the grid's check box cells for 0/1 columns. The data-binding members really bind.

Imports System.ComponentModel
Imports System.Globalization

Namespace qualafen.data.components

#Region "enums and helper classes"

    ''' <summary>Button sizes and image names used by the styled buttons.</summary>
    Public Class clsUserControlStyle

        Public Enum eButtonSize
            Small
            Medium
            Large
            Large_200x50
            size1
            size4
        End Enum

        Public Enum eImageType
            No_Image
            Text
            [Exit]
            Exit_16x24
            Save
            Save_16x24
            editSaved
            Play
            playRecording
            Play3
            Pause3
            Recorder_Play
            [Stop]
            StopSign
            Rewind
            FastForward
            Fast_Forward
            Report
            reportView
            MessageCollection
        End Enum

        ''' <summary>The stand-in has no image library: every type gives a small blank (transparent) bitmap.</summary>
        Public Shared Function GetImage(ByVal pImageType As eImageType) As Image
            ' pImageType is ignored, and each call returns a new Bitmap that the caller owns.
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Transparent)
            End Using
            Return bmp
        End Function

    End Class

    Public Class clsSecurity
        Public Enum eSecurityPoint
            None
            UnSecured
            SetMember
            Usr_NoPermisionsSet
        End Enum
    End Class

    Namespace Validation
        Public Module modValidator
            Public Enum eInputType
                None
                All
                NumbersOnly
                Numeric_Int
                PickList
                egenerictext
                enumerictext
            End Enum
        End Module
    End Namespace

    ''' <summary>Binding helpers shared by the SetDataBinding methods.</summary>
    Friend Module modBindingHelper

        ''' <summary>The property (column) of the bound list's items matching pColumn, ignoring case; Nothing if not found.</summary>
        Friend Function FindItemProperty(ByVal pDataSource As Object, ByVal pColumn As String) As PropertyDescriptor
            If pDataSource Is Nothing OrElse String.IsNullOrEmpty(pColumn) Then Return Nothing
            Try
                Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(pDataSource)
                If props Is Nothing Then Return Nothing
                Dim pd As PropertyDescriptor = props.Find(pColumn, False)
                If pd Is Nothing Then pd = props.Find(pColumn, True)
                Return pd
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>The column name as the data source spells it (PostgreSQL folds names to lower case).</summary>
        Friend Function ActualColumnName(ByVal pDataSource As Object, ByVal pColumn As String) As String
            Dim pd As PropertyDescriptor = FindItemProperty(pDataSource, pColumn)
            If pd Is Nothing Then Return pColumn
            Return pd.Name
        End Function

        Friend Function ColumnType(ByVal pDataSource As Object, ByVal pColumn As String) As Type
            Dim pd As PropertyDescriptor = FindItemProperty(pDataSource, pColumn)
            If pd Is Nothing Then Return GetType(Object)
            Return pd.PropertyType
        End Function

        ''' <summary>The current value of the column in the data source's current item, DBNull if none.</summary>
        Friend Function CurrentValue(ByVal pDataSource As Object, ByVal pColumn As String) As Object
            Try
                Dim item As Object = Nothing
                If TypeOf pDataSource Is BindingSource Then
                    item = DirectCast(pDataSource, BindingSource).Current
                ElseIf TypeOf pDataSource Is ICurrencyManagerProvider Then
                    item = DirectCast(pDataSource, ICurrencyManagerProvider).CurrencyManager.Current
                End If
                If item Is Nothing Then Return DBNull.Value
                Dim pd As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(pColumn, True)
                If pd Is Nothing Then Return DBNull.Value
                Dim v As Object = pd.GetValue(item)
                If v Is Nothing Then Return DBNull.Value
                Return v
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function

        Friend Function IsNumericType(ByVal t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return Not t.IsEnum
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>True/False from a database value: DBNull/Nothing/0/"" give False, any other number or True gives True.</summary>
        Friend Function ToBoolean(ByVal pValue As Object) As Boolean
            If pValue Is Nothing OrElse IsDBNull(pValue) Then Return False
            If TypeOf pValue Is Boolean Then Return CBool(pValue)
            If TypeOf pValue Is CheckState Then Return CType(pValue, CheckState) <> CheckState.Unchecked
            If TypeOf pValue Is [Enum] OrElse IsNumericType(pValue.GetType()) Then
                Return Convert.ToDecimal(pValue, CultureInfo.InvariantCulture) <> 0D
            End If
            Dim s As String = Convert.ToString(pValue, CultureInfo.InvariantCulture).Trim()
            If s = "" Then Return False
            Dim b As Boolean
            If Boolean.TryParse(s, b) Then Return b
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d <> 0D
            Return False
        End Function

        ''' <summary>
        ''' Converts a control's value to the column's type. "" and Nothing become DBNull for
        ''' non-string columns; a value that does not convert gives pFallback.
        ''' </summary>
        Friend Function ToColumnType(ByVal pValue As Object, ByVal pType As Type, ByVal pFallback As Object) As Object
            If pValue Is Nothing OrElse IsDBNull(pValue) Then Return DBNull.Value
            If pType Is Nothing OrElse pType Is GetType(Object) Then Return pValue
            Dim t As Type = If(Nullable.GetUnderlyingType(pType), pType)
            If t.IsInstanceOfType(pValue) Then Return pValue
            Try
                If TypeOf pValue Is [Enum] Then
                    pValue = Convert.ChangeType(pValue, [Enum].GetUnderlyingType(pValue.GetType()), CultureInfo.InvariantCulture)
                    If t.IsInstanceOfType(pValue) Then Return pValue
                End If
                If t Is GetType(String) Then
                    If TypeOf pValue Is Boolean Then Return If(CBool(pValue), "1", "0")
                    Return Convert.ToString(pValue, CultureInfo.CurrentCulture)
                End If
                If TypeOf pValue Is String AndAlso CStr(pValue).Trim() = "" Then Return DBNull.Value
                If t Is GetType(Boolean) Then Return ToBoolean(pValue)
                If TypeOf pValue Is Boolean AndAlso IsNumericType(t) Then
                    Return Convert.ChangeType(If(CBool(pValue), 1, 0), t, CultureInfo.InvariantCulture)
                End If
                If t.IsEnum Then
                    Return [Enum].ToObject(t, Convert.ToInt64(pValue, CultureInfo.InvariantCulture))
                End If
                If TypeOf pValue Is String Then
                    Return Convert.ChangeType(CStr(pValue).Trim(), t, CultureInfo.CurrentCulture)
                End If
                Return Convert.ChangeType(pValue, t, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return pFallback
            End Try
        End Function

        ''' <summary>
        ''' Loose equality for list values: enums compare by number, numbers compare with numeric
        ''' strings ("12" matches 12), otherwise the invariant texts compare.
        ''' </summary>
        Friend Function ValuesMatch(ByVal a As Object, ByVal b As Object) As Boolean
            Dim aNull As Boolean = (a Is Nothing OrElse IsDBNull(a))
            Dim bNull As Boolean = (b Is Nothing OrElse IsDBNull(b))
            If aNull OrElse bNull Then Return aNull AndAlso bNull
            If a.Equals(b) Then Return True
            Dim da, db As Decimal
            If TryNumber(a, da) AndAlso TryNumber(b, db) Then Return da = db
            Return String.Equals(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture))
        End Function

        Private Function TryNumber(ByVal v As Object, ByRef d As Decimal) As Boolean
            Try
                If TypeOf v Is [Enum] Then
                    d = Convert.ToDecimal(Convert.ToInt64(v, CultureInfo.InvariantCulture))
                    Return True
                End If
                If TypeOf v Is Boolean Then Return False
                If IsNumericType(v.GetType()) Then
                    d = Convert.ToDecimal(v, CultureInfo.InvariantCulture)
                    Return True
                End If
                If TypeOf v Is String Then
                    Return Decimal.TryParse(CStr(v).Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, d)
                End If
            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>The text a bound value shows: DBNull and Nothing show "".</summary>
        Friend Function TextOf(ByVal pValue As Object) As String
            If pValue Is Nothing OrElse IsDBNull(pValue) Then Return ""
            Return Convert.ToString(pValue, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>
        ''' A binding of a text property to pColumn, written back as the text changes. The text is
        ''' converted to the column's type; "" stays DBNull in a row that held DBNull, and text that
        ''' does not convert leaves the row as it was.
        ''' </summary>
        Friend Function NewTextBinding(ByVal pProperty As String, ByVal pDataSource As Object, ByVal pColumn As String) As Binding
            Dim strColumn As String = ActualColumnName(pDataSource, pColumn)
            Dim colType As Type = ColumnType(pDataSource, strColumn)
            Dim b As New Binding(pProperty, pDataSource, strColumn, True, DataSourceUpdateMode.OnPropertyChanged)
            AddHandler b.Parse, Sub(sender As Object, e As ConvertEventArgs)
                                    Dim current As Object = CurrentValue(pDataSource, strColumn)
                                    Dim strText As String = TextOf(e.Value)
                                    If strText = "" AndAlso IsDBNull(current) Then
                                        e.Value = DBNull.Value
                                    ElseIf colType Is GetType(String) OrElse colType Is GetType(Object) Then
                                        e.Value = strText
                                    Else
                                        e.Value = ToColumnType(strText, colType, current)
                                    End If
                                End Sub
            Return b
        End Function

        ''' <summary>"FastForward" -> "Fast Forward", "Fast_Forward" -> "Fast Forward".</summary>
        Friend Function SpacedName(ByVal pName As String) As String
            Dim sb As New System.Text.StringBuilder()
            Dim s As String = pName.Replace("_", " ")
            For i As Integer = 0 To s.Length - 1
                Dim c As Char = s(i)
                If i > 0 AndAlso Char.IsUpper(c) AndAlso s(i - 1) <> " "c AndAlso
                   (Char.IsLower(s(i - 1)) OrElse (i + 1 < s.Length AndAlso Char.IsLower(s(i + 1)) AndAlso Char.IsUpper(s(i - 1)))) Then
                    sb.Append(" "c)
                End If
                sb.Append(c)
            Next
            Return System.Text.RegularExpressions.Regex.Replace(sb.ToString(), "\s+", " ").Trim()
        End Function

    End Module

#End Region

#Region "labels, panels, buttons"

    Public Class ucLabel
        Inherits Label

        Public Enum eLabelStyle
            None
            Normal
            Label
            Solid
            SolidColor
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property LabelStyle As eLabelStyle = eLabelStyle.Normal
        Public Property LabelColorCenterPoint As Single
        Public Property LabelColorCenterPointOffset As Single
        Public Property ForeColorEnabled As Color = Color.Black
        Public Property ForeColorDisabled As Color = Color.Black
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property TextImageRelation As System.Windows.Forms.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Public Property TextMargin As Padding
        Public Property TextShaddowOffset As Point
        Public Property SecurityPoint As clsSecurity.eSecurityPoint
        Public Property MyValue As Object
        Public Property ValueMember As String

        ''' <summary>
        ''' The designers disable many labels; they are drawn in ForeColorDisabled (black by default)
        ''' instead of the greyed system look.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' This path runs only for a disabled label whose ForeColorDisabled is not empty. Where
            ' a WinForms Label greys its text, here the text and Image are drawn by hand: the
            ' image is always centred, so ImageAlign and AutoEllipsis have no effect on this path.
            If Me.Enabled OrElse ForeColorDisabled.IsEmpty Then
                MyBase.OnPaint(e)
                Return
            End If
            If Image IsNot Nothing Then
                Dim r As Rectangle = ClientRectangle
                e.Graphics.DrawImage(Image, r.X + (r.Width - Image.Width) \ 2, r.Y + (r.Height - Image.Height) \ 2)
            End If
            Dim flags As TextFormatFlags = AlignmentFlags(TextAlign) Or TextFormatFlags.WordBreak
            If UseMnemonic = False Then flags = flags Or TextFormatFlags.NoPrefix
            ' Padding is split evenly. Left 10 and Right 0 give Horizontal 10, so 5 pixels come
            ' off each side, where the base Label honours each side on its own.
            TextRenderer.DrawText(e.Graphics, Text, Font, Rectangle.Inflate(ClientRectangle, -Padding.Horizontal \ 2, -Padding.Vertical \ 2), ForeColorDisabled, flags)
        End Sub

        Friend Shared Function AlignmentFlags(ByVal align As ContentAlignment) As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.Default
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    f = f Or TextFormatFlags.Left
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    f = f Or TextFormatFlags.HorizontalCenter
                Case Else
                    f = f Or TextFormatFlags.Right
            End Select
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    f = f Or TextFormatFlags.Top
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    f = f Or TextFormatFlags.VerticalCenter
                Case Else
                    f = f Or TextFormatFlags.Bottom
            End Select
            Return f
        End Function

    End Class

    Public Class ucGraphicPanel
        Inherits Panel

        Public Enum eButtonStyle
            Normal
            Rectangle
            home
            GradiantVertical_MidPtBlack
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ButtonStyle As eButtonStyle = eButtonStyle.Normal
        Public Property ButtonColorCenterPoint As Single = 0.5!
        Public Property ButtonColorCenterPointOffset As Single = 0.5!
        Public Property GradientHigh As Color
        Public Property GradientLow As Color
        Public Property BackColorDisabled As Color
        Public Property BorderShow As Boolean
        Public Property CornerRadius As Integer
        Public Property SideImage As Image
        Public Property SideImageAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property SideImageSize As Size = New Size(24, 24)
        Public Property SecurityPoint As clsSecurity.eSecurityPoint
        Public Property ValueMember As String

    End Class

    Public Class ucPanel
        Inherits Panel

        Private m_Border As Integer
        Private m_BorderColor As Color = Color.Black
        Private m_BorderStyle As ButtonBorderStyle = ButtonBorderStyle.None

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>Border width in pixels; drawn with Border_Color and Border_CustomStyle when both are set.</summary>
        Public Property Border As Integer
            Get
                Return m_Border
            End Get
            Set(ByVal value As Integer)
                m_Border = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property Border_Color As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                m_BorderColor = value
                Invalidate()
            End Set
        End Property

        Public Property Border_CustomStyle As ButtonBorderStyle
            Get
                Return m_BorderStyle
            End Get
            Set(ByVal value As ButtonBorderStyle)
                m_BorderStyle = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_Border > 0 AndAlso m_BorderStyle <> ButtonBorderStyle.None Then
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle,
                                        m_BorderColor, m_Border, m_BorderStyle,
                                        m_BorderColor, m_Border, m_BorderStyle,
                                        m_BorderColor, m_Border, m_BorderStyle,
                                        m_BorderColor, m_Border, m_BorderStyle)
            End If
        End Sub

    End Class

    ''' <summary>A plain Button carrying the styled button's designer properties; Text, Image and Click are the base ones.</summary>
    Public Class ucGraphicButton
        Inherits Button

        Public Enum eButtonStyle
            Display
            Container
            glass
            GradiantVertical_MidPtBlack
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property ButtonStyle As eButtonStyle = eButtonStyle.Display
        Public Property ButtonSize As clsUserControlStyle.eButtonSize = clsUserControlStyle.eButtonSize.Medium
        Public Property ButtonType As clsUserControlStyle.eImageType = clsUserControlStyle.eImageType.No_Image
        Public Property BackColorDisabled As Color
        Public Property GradientHigh As Color
        Public Property GradientLow As Color
        Public Property GradientLowCenterPoint As Single = 0.5!
        Public Property GradientLowCenterPointOffset As Single = 0.5!
        Public Property ImageMargin As Padding
        Public Property ImageSize As Size = New Size(16, 24)
        Public Property TextMargin As Padding
        Public Property TextShaddowOffset As Point
        Public Property SideImage As Image
        Public Property SideImageAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property SideImageFont As Font
        Public Property SideImageSize As Size = New Size(24, 24)
        Public Property SideImageText As String = ""
        Public Property SecurityPoint As clsSecurity.eSecurityPoint
        Public Property ValueMember As String

    End Class

    Public Class ucToolStripMenuItem
        Inherits ToolStripMenuItem

        Public Sub New()
            MyBase.New()
        End Sub

    End Class

#End Region

#Region "check box, radio button"

    Public Class ucCheckBox
        Inherits CheckBox

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property BackColorEnabled As Color
        Public Property BackColorDisabled As Color
        Public Property ForeColorEnabled As Color
        Public Property ForeColorDisabled As Color
        Public Property Column As String
        Public Property ValueMember As String

        Private m_inBoundSet As Boolean

        ''' <summary>Raised when Checked changes, except while the binding itself sets BoundChecked.</summary>
        Public Event BoundCheckedChanged As EventHandler

        ''' <summary>The property the column binding uses: Checked, set from a 0/1, Boolean or DBNull value.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property BoundChecked As Object
            Get
                Return Me.Checked
            End Get
            Set(ByVal value As Object)
                m_inBoundSet = True
                Try
                    Me.Checked = ToBoolean(value)
                Finally
                    m_inBoundSet = False
                End Try
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Not m_inBoundSet Then RaiseEvent BoundCheckedChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Binds Checked to a column holding 0/1 numbers (the bln* columns) or booleans: DBNull and 0
        ''' show unchecked; checking writes 1/0 (or True/False for a Boolean column) to the current row.
        ''' </summary>
        Public Sub SetDataBinding(ByVal pDataSource As Object, ByVal pColumn As String)
            Dim strColumn As String = ActualColumnName(pDataSource, pColumn)
            Dim colType As Type = ColumnType(pDataSource, strColumn)

            Me.DataBindings.Clear()
            Dim b As New Binding("BoundChecked", pDataSource, strColumn, True, DataSourceUpdateMode.OnPropertyChanged)
            AddHandler b.Parse, Sub(sender As Object, e As ConvertEventArgs)
                                    Dim blnChecked As Boolean = ToBoolean(e.Value)
                                    If colType Is GetType(Object) Then
                                        e.Value = If(blnChecked, 1, 0)
                                    Else
                                        e.Value = ToColumnType(blnChecked, colType, CurrentValue(pDataSource, strColumn))
                                    End If
                                End Sub
            Me.DataBindings.Add(b)
        End Sub

    End Class

    Public Class ucRadioButton
        Inherits RadioButton

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property BackColorEnabled As Color
        Public Property BackColorDisabled As Color
        Public Property ForeColorEnabled As Color
        Public Property ForeColorDisabled As Color
        Public Property Column As String
        Public Property ValueMember As String
        Public Property CustomTag As Object
        Public Property objCustomValue As Object
        Public Property strCustomValue As String

    End Class

#End Region

#Region "text boxes"

    Public Class ucTextBox
        Inherits TextBox

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property InputType As Validation.modValidator.eInputType = Validation.modValidator.eInputType.All
        Public Property ForeColorCurrent As Color

        ''' <summary>
        ''' Binds Text to the column of the data source's current row (written back as the text
        ''' changes, converted to the column's type; text that does not convert leaves the row as it
        ''' was) and sets MaxLength when pMaxLength is above 0. pReadOnly makes the box read-only;
        ''' pIsRequired is accepted and not used.
        ''' </summary>
        Public Sub SetDataBinding(ByVal pDataSource As Object, ByVal pColumn As String, ByVal pMaxLength As Integer,
                                  Optional ByVal pIsRequired As Boolean = False, Optional ByVal pReadOnly As Boolean = False)
            If pMaxLength > 0 Then Me.MaxLength = pMaxLength
            If pReadOnly Then Me.ReadOnly = True
            Me.DataBindings.Clear()
            Me.DataBindings.Add(NewTextBinding("BoundText", pDataSource, pColumn))
        End Sub

        Private m_inBoundSet As Boolean

        ''' <summary>Raised when Text changes, except while the binding itself sets BoundText.</summary>
        Public Event BoundTextChanged As EventHandler

        ''' <summary>The property the column binding uses: Text, DBNull showing as "".</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property BoundText As Object
            Get
                Return Me.Text
            End Get
            Set(ByVal value As Object)
                m_inBoundSet = True
                Try
                    Me.Text = TextOf(value)
                Finally
                    m_inBoundSet = False
                End Try
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not m_inBoundSet Then RaiseEvent BoundTextChanged(Me, EventArgs.Empty)
        End Sub

    End Class

    Public Class ucRichTextBox
        Inherits RichTextBox

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property SpellCheck As Boolean
        Public Property isRequired As Boolean
        Public Property BackColorEnabled As Color
        Public Property BackColorDisabled As Color
        Public Property BackColorRequired As Color
        Public Property ForeColorCurrent As Color

        ''' <summary>Binds Text to the column (written back to the current row as the text changes) and sets MaxLength.</summary>
        Public Sub SetDataBinding(ByVal pDataSource As Object, ByVal pColumn As String, ByVal pMaxLength As Integer)
            If pMaxLength > 0 Then Me.MaxLength = pMaxLength
            Me.DataBindings.Clear()
            Me.DataBindings.Add(NewTextBinding("BoundText", pDataSource, pColumn))
        End Sub

        Private m_inBoundSet As Boolean

        ''' <summary>Raised when Text changes, except while the binding itself sets BoundText.</summary>
        Public Event BoundTextChanged As EventHandler

        ''' <summary>The property the column binding uses: Text, DBNull showing as "".</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property BoundText As Object
            Get
                Return Me.Text
            End Get
            Set(ByVal value As Object)
                m_inBoundSet = True
                Try
                    Me.Text = TextOf(value)
                Finally
                    m_inBoundSet = False
                End Try
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not m_inBoundSet Then RaiseEvent BoundTextChanged(Me, EventArgs.Empty)
        End Sub

    End Class

#End Region

#Region "combo box"

    Public Class ucComboBox
        Inherits ComboBox

        Private m_inBoundSet As Boolean

        ''' <summary>Raised when the selection changes, except while the binding itself sets BoundValue.</summary>
        Public Event BoundValueChanged As EventHandler

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property InputType As Validation.modValidator.eInputType = Validation.modValidator.eInputType.All

        ''' <summary>
        ''' As the base SelectedValue, but setting it matches loosely: an enum value finds its number,
        ''' 12 finds "12"; no match (or Nothing/DBNull) leaves nothing selected.
        ''' </summary>
        Public Shadows Property SelectedValue As Object
            Get
                Return MyBase.SelectedValue
            End Get
            Set(ByVal value As Object)
                ' A data-bound ListControl.SelectedValue needs a ValueMember (it throws
                ' InvalidOperationException without one) and matches exactly. This one compares
                ' each item's ValueMember value, or the item itself when ValueMember is empty,
                ' with ValuesMatch. Like MaxDate, it only applies through a ucComboBox reference.
                SelectByValue(value)
            End Set
        End Property

        ''' <summary>The property the column binding uses: the selected value, DBNull when nothing is selected.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property BoundValue As Object
            Get
                If Me.SelectedIndex < 0 Then Return DBNull.Value
                Dim v As Object = MyBase.SelectedValue
                If v Is Nothing Then Return DBNull.Value
                Return v
            End Get
            Set(ByVal value As Object)
                m_inBoundSet = True
                Try
                    SelectByValue(value)
                Finally
                    m_inBoundSet = False
                End Try
            End Set
        End Property

        ''' <summary>Setting -1 always clears the selection (a data-bound list on Mono keeps its first item after one set).</summary>
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                MyBase.SelectedIndex = value
                If value = -1 AndAlso MyBase.SelectedIndex <> -1 Then MyBase.SelectedIndex = -1
            End Set
        End Property

        Private Sub SelectByValue(ByVal value As Object)
            Dim idx As Integer = -1
            If Not (value Is Nothing OrElse IsDBNull(value)) Then
                For i As Integer = 0 To Me.Items.Count - 1
                    Dim itemValue As Object = Me.Items(i)
                    If Not String.IsNullOrEmpty(Me.ValueMember) Then itemValue = FilterItemOnProperty(Me.Items(i), Me.ValueMember)
                    If ValuesMatch(itemValue, value) Then
                        idx = i
                        Exit For
                    End If
                Next
            End If
            If Me.SelectedIndex <> idx Then Me.SelectedIndex = idx
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not m_inBoundSet Then RaiseEvent BoundValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Fills the list: DataSource, DisplayMember, ValueMember.</summary>
        Public Sub SetDataBinding(ByVal pListSource As Object, ByVal pDisplayMember As String, ByVal pValueMember As String)
            Me.DataSource = Nothing
            Me.DisplayMember = ""
            Me.ValueMember = ""
            Me.DataSource = pListSource
            Me.DisplayMember = ActualColumnName(pListSource, pDisplayMember)
            Me.ValueMember = ActualColumnName(pListSource, pValueMember)
        End Sub

        ''' <summary>
        ''' Fills the list and binds the selected value to pColumn of pDataSource. The row value and
        ''' the list values may differ in type (an integer column, a list of strings): the row value
        ''' selects the matching item, and a choice writes the value back in the column's type.
        ''' pMaxLength (when above 0), pReadOnly (disables) and pAutoComplete are applied;
        ''' pIsRequired and pDefault are accepted and not used.
        ''' </summary>
        Public Sub SetDataBinding(ByVal pListSource As Object, ByVal pDisplayMember As String, ByVal pValueMember As String,
                                  ByVal pDataSource As Object, ByVal pColumn As String,
                                  Optional ByVal pMaxLength As Integer = -1,
                                  Optional ByVal pIsRequired As Boolean = False,
                                  Optional ByVal pReadOnly As Boolean = False,
                                  Optional ByVal pAutoComplete As AutoCompleteMode = AutoCompleteMode.None,
                                  Optional ByVal pDefault As Object = Nothing)
            Me.DataBindings.Clear()
            SetDataBinding(pListSource, pDisplayMember, pValueMember)
            If pMaxLength > 0 Then Me.MaxLength = pMaxLength
            If pReadOnly Then Me.Enabled = False
            If pAutoComplete <> AutoCompleteMode.None Then
                Try
                    Me.AutoCompleteSource = AutoCompleteSource.ListItems
                    Me.AutoCompleteMode = pAutoComplete
                Catch ex As Exception
                End Try
            End If
            BindValue(pDataSource, pColumn)
        End Sub

        ''' <summary>
        ''' Fills the list from the enum TEnum (lngValue Int32 / strDescription, the member name with
        ''' spaces: "FastForward" shows "Fast Forward") and binds the selected value to pColumn.
        ''' </summary>
        Public Sub SetDataBinding(Of TEnum)(ByVal pDataSource As Object, ByVal pColumn As String)
            Dim enumType As Type = GetType(TEnum)
            If Not enumType.IsEnum Then Throw New ArgumentException(enumType.Name & " is not an enum.")

            Dim dt As New DataTable(enumType.Name)
            dt.Columns.Add("lngValue", GetType(Int32))
            dt.Columns.Add("strDescription", GetType(String))
            For Each strName As String In [Enum].GetNames(enumType)
                Dim v As Object = [Enum].Parse(enumType, strName)
                dt.Rows.Add(Convert.ToInt32(v, CultureInfo.InvariantCulture), SpacedName(strName))
            Next

            Me.DataBindings.Clear()
            SetDataBinding(dt, "strDescription", "lngValue")
            BindValue(pDataSource, pColumn)
        End Sub

        Private Sub BindValue(ByVal pDataSource As Object, ByVal pColumn As String)
            Dim strColumn As String = ActualColumnName(pDataSource, pColumn)
            Dim colType As Type = ColumnType(pDataSource, strColumn)

            Dim b As New Binding("BoundValue", pDataSource, strColumn, True, DataSourceUpdateMode.OnPropertyChanged)
            AddHandler b.Parse, Sub(sender As Object, e As ConvertEventArgs)
                                    e.Value = ToColumnType(e.Value, colType, CurrentValue(pDataSource, strColumn))
                                End Sub
            Me.DataBindings.Add(b)
        End Sub

    End Class

#End Region

#Region "date time picker"

    Public Class ucDateTimePicker
        Inherits DateTimePicker

        Public Enum eFormats
            ShortDate_DayName
            ShortDateLongTime
        End Enum

        Private m_Format As eFormats = eFormats.ShortDate_DayName
        Private m_inBoundSet As Boolean

        ''' <summary>Raised when the date changes, except while the binding itself sets BoundValue.</summary>
        Public Event BoundValueChanged As EventHandler

        Public Sub New()
            MyBase.New()
            ' Setting Format here makes the base Format Custom from the start, where a plain
            ' DateTimePicker opens in its Long format.
            Me.Format = eFormats.ShortDate_DayName
        End Sub

        Public Property BackColorFormat As Color
        Public Property RegExPattern As String = ""
        Public Property ShowToday As Boolean = True

        ''' <summary>The styled format, shown through a custom format of the current culture's patterns.</summary>
        Public Shadows Property Format As eFormats
            Get
                Return m_Format
            End Get
            Set(ByVal value As eFormats)
                m_Format = value
                ' CustomFormat is built once, from the culture that is current when Format is set,
                ' so a later change of culture is not picked up until Format is set again.
                ' Example: a ShortDatePattern of "dd/MM/yyyy" gives "ddd dd/MM/yyyy" for
                ' ShortDate_DayName.
                Dim dtf As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
                Select Case value
                    Case eFormats.ShortDateLongTime
                        MyBase.CustomFormat = dtf.ShortDatePattern & " " & dtf.LongTimePattern
                    Case Else
                        MyBase.CustomFormat = "ddd " & dtf.ShortDatePattern
                End Select
                MyBase.Format = DateTimePickerFormat.Custom
            End Set
        End Property

        ''' <summary>Clamped to the range the picker accepts (the designers pass 9999-12-31).</summary>
        Public Shadows Property MaxDate As Date
            Get
                Return MyBase.MaxDate
            End Get
            Set(ByVal value As Date)
                ' A plain DateTimePicker.MaxDate throws ArgumentOutOfRangeException above
                ' MaximumDateTime or below the current MinDate; this one clamps to those limits
                ' instead. Being Shadows, it only runs through a ucDateTimePicker reference, so a
                ' caller holding a DateTimePicker reaches the throwing base setter.
                If value > DateTimePicker.MaximumDateTime Then value = DateTimePicker.MaximumDateTime
                If value < MyBase.MinDate Then value = MyBase.MinDate
                MyBase.MaxDate = value
            End Set
        End Property

        Public Shadows Property MinDate As Date
            Get
                Return MyBase.MinDate
            End Get
            Set(ByVal value As Date)
                ' Mirrors MaxDate. The value is raised to MinimumDateTime and lowered to the
                ' current MaxDate, where the base setter would throw.
                If value < DateTimePicker.MinimumDateTime Then value = DateTimePicker.MinimumDateTime
                If value > MyBase.MaxDate Then value = MyBase.MaxDate
                MyBase.MinDate = value
            End Set
        End Property

        ''' <summary>Out-of-range dates (the designers pass New Date(0)) are clamped to MinDate/MaxDate instead of throwing.</summary>
        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                MyBase.Value = Clamp(value)
            End Set
        End Property

        Private Function Clamp(ByVal value As Date) As Date
            If value < MyBase.MinDate Then Return MyBase.MinDate
            If value > MyBase.MaxDate Then Return MyBase.MaxDate
            Return value
        End Function

        ''' <summary>The property the column binding uses: the date; a DBNull row value shows today.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property BoundValue As Object
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                m_inBoundSet = True
                Try
                    Dim d As Date = Date.Today
                    If Not (value Is Nothing OrElse IsDBNull(value)) Then
                        If TypeOf value Is Date Then
                            d = CDate(value)
                        Else
                            Dim parsed As Date
                            If Date.TryParse(Convert.ToString(value, CultureInfo.CurrentCulture), parsed) Then d = parsed
                        End If
                    End If
                    MyBase.Value = Clamp(d)
                Finally
                    m_inBoundSet = False
                End Try
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            MyBase.OnValueChanged(eventargs)
            If Not m_inBoundSet Then RaiseEvent BoundValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Binds the date to the column; a picked date is written to the current row.</summary>
        Public Sub SetDataBinding(ByVal pDataSource As Object, ByVal pColumn As String)
            Dim strColumn As String = ActualColumnName(pDataSource, pColumn)
            Dim colType As Type = ColumnType(pDataSource, strColumn)

            Me.DataBindings.Clear()
            Dim b As New Binding("BoundValue", pDataSource, strColumn, True, DataSourceUpdateMode.OnPropertyChanged)
            AddHandler b.Parse, Sub(sender As Object, e As ConvertEventArgs)
                                    e.Value = ToColumnType(e.Value, colType, CurrentValue(pDataSource, strColumn))
                                End Sub
            Me.DataBindings.Add(b)
        End Sub

    End Class

#End Region

#Region "data grid"

    Namespace ucMyDataGridView

        Public Class ucDataGridView
            Inherits DataGridView

            Private m_DefaultAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet

            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>The control hosting the grid (the designers pass Me).</summary>
            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public Property ContainerControl As Control

            Public Property RowFilter As String
            Public Property UseFilter As Boolean

            ''' <summary>Applied to AutoSizeColumnsMode (NotSet leaves it as it is).</summary>
            Public Property DefaultAutoSizeMode As DataGridViewAutoSizeColumnMode
                Get
                    Return m_DefaultAutoSizeMode
                End Get
                Set(ByVal value As DataGridViewAutoSizeColumnMode)
                    m_DefaultAutoSizeMode = value
                    Dim mode As DataGridViewAutoSizeColumnsMode
                    Select Case value
                        Case DataGridViewAutoSizeColumnMode.None : mode = DataGridViewAutoSizeColumnsMode.None
                        Case DataGridViewAutoSizeColumnMode.AllCells : mode = DataGridViewAutoSizeColumnsMode.AllCells
                        Case DataGridViewAutoSizeColumnMode.AllCellsExceptHeader : mode = DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
                        Case DataGridViewAutoSizeColumnMode.DisplayedCells : mode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                        Case DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader : mode = DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
                        Case DataGridViewAutoSizeColumnMode.ColumnHeader : mode = DataGridViewAutoSizeColumnsMode.ColumnHeader
                        Case DataGridViewAutoSizeColumnMode.Fill : mode = DataGridViewAutoSizeColumnsMode.Fill
                        ' NotSet, and any other unmapped value, is stored in m_DefaultAutoSizeMode
                        ' but changes nothing on the grid.
                        Case Else : Return
                    End Select
                    ' DataGridView throws InvalidOperationException for Fill while a visible
                    ' column is frozen, and for ColumnHeader while the headers are hidden. The
                    ' catch then leaves the previous AutoSizeColumnsMode in place, while
                    ' DefaultAutoSizeMode already reports the new value.
                    Try
                        Me.AutoSizeColumnsMode = mode
                    Catch ex As Exception
                    End Try
                End Set
            End Property

            ''' <summary>
            ''' Shows pDataSource (normally a BindingSource). Designer columns are kept (no columns
            ''' are generated when the designer added some) and their DataPropertyName is matched to
            ''' the source's column names ignoring case.
            ''' </summary>
            Public Sub SetDataBinding(ByVal pDataSource As Object, ByVal pDataMember As String)
                If pDataMember Is Nothing Then pDataMember = ""
                ' A DataGridView with AutoGenerateColumns on would add a column for each source
                ' property beside the designer's columns. Turning it off keeps only the designer's
                ' columns.
                If Me.Columns.Count > 0 Then Me.AutoGenerateColumns = False

                Dim props As PropertyDescriptorCollection = Nothing
                Try
                    props = ListBindingHelper.GetListItemProperties(pDataSource, pDataMember, Nothing)
                Catch ex As Exception
                End Try
                If props IsNot Nothing Then
                    For Each col As DataGridViewColumn In Me.Columns
                        If String.IsNullOrEmpty(col.DataPropertyName) Then Continue For
                        Dim pd As PropertyDescriptor = props.Find(col.DataPropertyName, True)
                        If pd IsNot Nothing AndAlso pd.Name <> col.DataPropertyName Then col.DataPropertyName = pd.Name
                    Next
                End If

                Me.DataSource = pDataSource
                Me.DataMember = pDataMember
                ResizeToContent()
            End Sub

            ''' <summary>
            ''' Re-measures the columns for the cell-based auto-size modes: Mono sizes them to the
            ''' header only until asked.
            ''' </summary>
            Private Sub ResizeToContent()
                Select Case Me.AutoSizeColumnsMode
                    Case DataGridViewAutoSizeColumnsMode.AllCells, DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader,
                         DataGridViewAutoSizeColumnsMode.DisplayedCells, DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
                        Try
                            Me.AutoResizeColumns(Me.AutoSizeColumnsMode)
                        Catch ex As Exception
                        End Try
                End Select
            End Sub

            Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
                MyBase.OnDataBindingComplete(e)
                ResizeToContent()
            End Sub

            ''' <summary>The selected rows (whole rows, or the rows of the selected cells), in row order.</summary>
            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public ReadOnly Property MySelectedRows As List(Of DataGridViewRow)
                Get
                    Dim lst As New List(Of DataGridViewRow)
                    For Each r As DataGridViewRow In Me.SelectedRows
                        If r.Index >= 0 AndAlso Not lst.Contains(r) Then lst.Add(r)
                    Next
                    For Each c As DataGridViewCell In Me.SelectedCells
                        If c.RowIndex >= 0 AndAlso c.RowIndex < Me.Rows.Count Then
                            Dim r As DataGridViewRow = Me.Rows(c.RowIndex)
                            If Not lst.Contains(r) Then lst.Add(r)
                        End If
                    Next
                    ' The two loops can add rows in any order, for example cells of row 4 before
                    ' row 2. Sorting by Index gives 2, 4.
                    lst.Sort(Function(a, b) a.Index.CompareTo(b.Index))
                    Return lst
                End Get
            End Property

            ''' <summary>
            ''' The index of the current row (-1 when none). Setting it selects that row and makes
            ''' it current (so a bound source moves to it); out-of-range values are ignored.
            ''' </summary>
            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public Property SelectedIndex As Integer
                Get
                    ' The current cell wins over the selection. With the current cell in row 3 and
                    ' rows 1 and 5 selected, the getter returns 3. The selection is only used when
                    ' there is no current cell.
                    If Me.CurrentCell IsNot Nothing AndAlso Me.CurrentCell.RowIndex >= 0 Then Return Me.CurrentCell.RowIndex
                    Dim sel As List(Of DataGridViewRow) = MySelectedRows
                    If sel.Count > 0 Then Return sel(0).Index
                    Return -1
                End Get
                Set(ByVal value As Integer)
                    If value < 0 OrElse value >= Me.Rows.Count Then Return
                    Dim row As DataGridViewRow = Me.Rows(value)
                    Try
                        Dim cell As DataGridViewCell = Nothing
                        For Each col As DataGridViewColumn In Me.Columns
                            If col.Visible Then
                                cell = row.Cells(col.Index)
                                Exit For
                            End If
                        Next
                        ' Making the cell current moves a bound source to the row. If setting
                        ' CurrentCell throws (for example when the grid cannot leave an edited
                        ' cell), the catch skips ClearSelection and the row selection, so the old
                        ' selection stays. A hidden row is selected without becoming current.
                        If cell IsNot Nothing AndAlso row.Visible Then Me.CurrentCell = cell
                        Me.ClearSelection()
                        row.Selected = True
                    Catch ex As Exception
                    End Try
                End Set
            End Property

            ''' <summary>Check box columns bound to 0/1 numbers (the bln* columns) show checked for non-zero, unchecked for 0 and DBNull.</summary>
            Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
                If e.ColumnIndex >= 0 AndAlso e.ColumnIndex < Me.Columns.Count AndAlso
                   TypeOf Me.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn AndAlso
                   Not TypeOf e.Value Is Boolean AndAlso Not TypeOf e.Value Is CheckState Then
                    ' This runs before the base raises CellFormatting. Handlers of that event
                    ' therefore already see a Boolean with FormattingApplied set.
                    e.Value = ToBoolean(e.Value)
                    e.FormattingApplied = True
                End If
                MyBase.OnCellFormatting(e)
            End Sub

            ''' <summary>
            ''' Mono draws a check box cell from its raw value (a 0/1 number shows as indeterminate),
            ''' so such cells are drawn here: checked for non-zero, unchecked for 0 and DBNull.
            ''' </summary>
            Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
                MyBase.OnCellPainting(e)
                If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= Me.Columns.Count Then Return
                If Not TypeOf Me.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
                If TypeOf e.Value Is Boolean OrElse TypeOf e.Value Is CheckState Then Return

                ' Every part except the content foreground is painted by the base cell first, then
                ' the glyph is drawn centred. Example: 1 draws CheckedNormal, while 0, DBNull or
                ' "" draw UncheckedNormal, through ToBoolean.
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
                If (e.PaintParts And DataGridViewPaintParts.ContentForeground) <> 0 Then
                    Dim state As VisualStyles.CheckBoxState = If(ToBoolean(e.Value),
                        VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal)
                    Dim glyph As Size = CheckBoxRenderer.GetGlyphSize(e.Graphics, state)
                    Dim pt As New Point(e.CellBounds.X + (e.CellBounds.Width - glyph.Width) \ 2,
                                        e.CellBounds.Y + (e.CellBounds.Height - glyph.Height) \ 2)
                    CheckBoxRenderer.DrawCheckBox(e.Graphics, pt, state)
                End If
                e.Handled = True
            End Sub

            ''' <summary>Data errors are raised to handlers but never shown in the default message box.</summary>
            Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
                ' ThrowException is cleared before the DataError handlers run. A handler can still
                ' set it back to True to have the exception thrown.
                e.ThrowException = False
                MyBase.OnDataError(False, e)
            End Sub

        End Class

    End Namespace

#End Region

End Namespace
