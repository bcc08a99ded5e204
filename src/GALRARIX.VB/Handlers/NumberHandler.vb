Imports GALRARIX.LED

Namespace GALRARIX.Handlers
    ''' <summary>
    ''' A number held as text and shown on one or more LEDNumbers, with keyboard entry on them: typed
    ''' digits, Up/Down, minus (if NegativeAllowed) and Delete/Backspace to clear. Entry stays within
    ''' MinValue..MaxValue (-MaxValue..MaxValue when NegativeAllowed); so does a number the program sets.
    ''' An empty value is Nothing, which the program's arithmetic reads as 0, so it steps into the range.
    ''' </summary>
    Public Class NumberHandler
        Public Enum ValueChangedReason
            ''' <summary>The program set Value.</summary>
            Code
            ''' <summary>A key on one of the LEDs changed it.</summary>
            UserEntry
        End Enum

        Public Event ValueChanged(ByVal NewValue As String, ByVal Reason As ValueChangedReason)

        Private m_lMinValue As Long
        Private m_lMaxValue As Long
        Private m_bNegativeAllowed As Boolean
        Private m_bEmptyAllowed As Boolean
        Private m_bLeadingZeros As Boolean
        Private m_sValue As String
        ''' <summary>The digits typed since the LED got focus or since the last non-digit key.</summary>
        Private m_sEntry As String = ""
        Private m_oLEDs As New List(Of LEDNumber)

        ''' <param name="EmptyAllowed">The clear key empties the value; otherwise it sets MinValue.</param>
        ''' <param name="LeadingZeros">The LEDs show every digit of MaxValue, padded with zeros.</param>
        Public Sub New(ByVal MinValue As Long, ByVal MaxValue As Long, ByVal NegativeAllowed As Boolean, ByVal EmptyAllowed As Boolean, ByVal LeadingZeros As Boolean)
            m_lMinValue = MinValue
            m_lMaxValue = MaxValue
            m_bNegativeAllowed = NegativeAllowed
            m_bEmptyAllowed = EmptyAllowed
            m_bLeadingZeros = LeadingZeros
            m_sValue = CStr(MinValue)
        End Sub

        Public Property Value() As String
            Get
                Return m_sValue
            End Get
            Set(ByVal NewValue As String)
                SetValue(NewValue, ValueChangedReason.Code)
            End Set
        End Property

        ''' <summary>The LED shows the value from now on and takes keyboard entry.</summary>
        Public Sub AddLEDNumber(ByVal LED As LEDNumber)
            m_oLEDs.Add(LED)
            AddHandler LED.KeyDown, AddressOf LED_KeyDown
            AddHandler LED.Enter, AddressOf LED_Enter
            LED.Text = DisplayText()
        End Sub

        Private Sub SetValue(ByVal NewValue As String, ByVal Reason As ValueChangedReason)
            If NewValue = "" Then NewValue = Nothing
            If IsNumeric(NewValue) AndAlso CDbl(NewValue) < LowerLimit() Then NewValue = CStr(LowerLimit())
            If IsNumeric(NewValue) AndAlso CDbl(NewValue) > m_lMaxValue Then NewValue = CStr(m_lMaxValue)
            If NewValue = m_sValue Then Exit Sub
            m_sValue = NewValue
            For Each oLED As LEDNumber In m_oLEDs
                oLED.Text = DisplayText()
            Next
            RaiseEvent ValueChanged(m_sValue, Reason)
        End Sub

        Private Function DisplayText() As String
            If m_bLeadingZeros AndAlso m_sValue <> "" AndAlso IsNumeric(m_sValue) AndAlso CLng(m_sValue) >= 0 Then
                Return m_sValue.PadLeft(CStr(m_lMaxValue).Length, "0"c)
            End If
            Return m_sValue
        End Function

        Private Sub LED_Enter(ByVal sender As Object, ByVal e As EventArgs)
            m_sEntry = ""
        End Sub

        Private Sub LED_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Dim iDigit As Integer = GALRARIX.NumberComponents.NumberHandler.DigitOfKey(e.KeyCode)
            If iDigit >= 0 Then
                ' A digit is added on the right; when that passes MaxValue the entry starts again.
                Dim sEntry As String = m_sEntry & CStr(iDigit)
                If CLng(sEntry) > m_lMaxValue Then sEntry = CStr(iDigit)
                m_sEntry = sEntry
                If CLng(sEntry) >= LowerLimit() Then SetValue(CStr(CLng(sEntry)), ValueChangedReason.UserEntry)
                Exit Sub
            End If

            m_sEntry = ""
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    Dim lValue As Long = If(IsNumeric(m_sValue), CLng(m_sValue), m_lMinValue)
                    lValue += If(e.KeyCode = Keys.Up, 1, -1)
                    If lValue >= LowerLimit() AndAlso lValue <= m_lMaxValue Then SetValue(CStr(lValue), ValueChangedReason.UserEntry)
                Case Keys.OemMinus, Keys.Subtract
                    If m_bNegativeAllowed AndAlso IsNumeric(m_sValue) Then
                        SetValue(CStr(-CLng(m_sValue)), ValueChangedReason.UserEntry)
                    End If
                Case Keys.Delete, Keys.Back
                    SetValue(If(m_bEmptyAllowed, "", CStr(m_lMinValue)), ValueChangedReason.UserEntry)
            End Select
        End Sub

        Private Function LowerLimit() As Long
            Return If(m_bNegativeAllowed, Math.Min(m_lMinValue, -m_lMaxValue), m_lMinValue)
        End Function
    End Class
End Namespace
