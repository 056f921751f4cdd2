' Stand-in for the WebControl library's WebTextBox: a TextBox that checks its text against its
' InputType (IsValidated), tidies it on leaving (AutoFormat) and takes the Enter/Leave colours.
Imports System.Text.RegularExpressions

Namespace Global.WebControl

    Public Class WebTextBox
        Inherits TextBox

        ' The designer files spell one setting several ways; those spellings share a value.
        Public Enum AUTOFORMAT_SETTINGS
            NONE = 0
            AUTOFORMAT_NON = 0
            NoAutoFormat = 0
            NoFormat = 0
            AllInUpper = 1
            NoWhiteSpace = 2
            AutoTrim = 3
            ALL = 3
            [INTEGER] = 4
            ToCurrencyNumeric = 5
        End Enum

        Public Enum INPUTTYPES_SETTINGS
            NONE = 0
            NameAlpha = 1
            ALPHABETS_WITHSPACE_FULLSTOPS = 1
            TEXT = 1
            NONE_BLANK = 2
            Numeric = 3
            MONETARY = 4
            EMAIL = 5
            [Integer] = 6
            NumericInteger = 6
            ALPHANUMERIC = 7
            INPUTTYPE_ALPHANUMERIC = 7
            Mixed = 7
            MobileNumber = 8
            PinCode = 9
            PAN = 10
            PanCard = 10
            ALPHANUMERIC_WITH_HYPHEN = 11
        End Enum

        ' Number of decimal places.
        Public Enum PRECISION_SETTINGS
            NoPrecision = 0
            NUMERIC_0 = 0
            NoDecimal = 0
            DECIMAL_NONE = 0
            PRECISION_NONE = 0
            Precision0 = 0
            Precision_0 = 0
            ZERO = 0
            TWO_PLACE = 2
            WithPrecision = 2
        End Enum

        Public Property AutoFormat As AUTOFORMAT_SETTINGS
        Public Property InputType As INPUTTYPES_SETTINGS
        Public Property Precision As PRECISION_SETTINGS
        Public Property Backcolor1 As Color
        Public Property ConnectToListView As Boolean
        Public Property CustomInputTypeString As String
        Public Property EnterColor As Color = Color.White
        Public Property EnterFocusColor As Color
        Public Property EnterForeColor As Color = Color.Black
        Public Property LeaveColor As Color = Color.White
        Public Property LeaveFocusColor As Color
        Public Property LeaveForeColor As Color = Color.Black
        Public Property HelpString As String
        Public Property ListView As ListView
        Public Property MandatoryColor As Color
        Public Property MandatoryField As Boolean
        Public Property Max As Double
        Public Property Min As Double
        Public Property OnEnterBackMoveFocus As Boolean
        Public Property OnLeftRightMoveFocus As Boolean
        Public Property RegularExpression As String
        Public Property RegularExpressionErrorMessage As String
        Public Property SearchColumnIndex As Integer
        Public Property ShowHelp As Boolean
        Public Property ShowMessage As Boolean

        ' True when Text fits InputType. A blank text passes unless the box is mandatory or
        ' NONE_BLANK. The designer sets it; the value always follows the current text.
        Public Property IsValidated As Boolean
            Get
                Dim s As String = Text.Trim()
                If s = "" Then Return Not (MandatoryField OrElse InputType = INPUTTYPES_SETTINGS.NONE_BLANK)
                Dim d As Double
                Select Case InputType
                    Case INPUTTYPES_SETTINGS.NameAlpha : Return Regex.IsMatch(s, "^[A-Za-z .]+$")
                    Case INPUTTYPES_SETTINGS.Numeric : Return Double.TryParse(s, Globalization.NumberStyles.Float, Nothing, d)
                    Case INPUTTYPES_SETTINGS.MONETARY : Return Double.TryParse(s, Globalization.NumberStyles.Number, Nothing, d)
                    Case INPUTTYPES_SETTINGS.EMAIL : Return Regex.IsMatch(s, "^[\w.+'-]+@[A-Za-z0-9-]+(\.[A-Za-z0-9-]+)+$")
                    Case INPUTTYPES_SETTINGS.Integer : Return Regex.IsMatch(s, "^[-+]?\d+$")
                    Case INPUTTYPES_SETTINGS.ALPHANUMERIC : Return Regex.IsMatch(s, "^[A-Za-z0-9\s.,/&()#'"":;-]+$")
                    Case INPUTTYPES_SETTINGS.MobileNumber : Return Regex.IsMatch(s, "^(\+91|0)?\d{10}$")
                    Case INPUTTYPES_SETTINGS.PinCode : Return Regex.IsMatch(s, "^\d{6}$")
                    Case INPUTTYPES_SETTINGS.PAN : Return Regex.IsMatch(s, "^[A-Z]{5}\d{4}[A-Z]$")
                    Case INPUTTYPES_SETTINGS.ALPHANUMERIC_WITH_HYPHEN : Return Regex.IsMatch(s, "^[A-Za-z0-9\s-]+$")
                End Select
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = EnterColor
            ForeColor = EnterForeColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Select Case AutoFormat
                Case AUTOFORMAT_SETTINGS.AllInUpper : Text = Text.ToUpper()
                Case AUTOFORMAT_SETTINGS.NoWhiteSpace : Text = Regex.Replace(Text, "\s", "")
                Case AUTOFORMAT_SETTINGS.AutoTrim : Text = Text.Trim()
            End Select
            BackColor = LeaveColor
            ForeColor = LeaveForeColor
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace
