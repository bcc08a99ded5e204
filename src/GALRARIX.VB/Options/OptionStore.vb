Imports Microsoft.Win32

Namespace GALRARIX.Options

    ''' <summary>
    ''' The v2 name-keyed option store. Every option is registered with its default before
    ''' LoadFromRegistry, which then reads the registered names only; a name never saved keeps its
    ''' default. The values live under HKCU "Software\VB and VBA Program Settings\[program]", one
    ''' subkey per kind of option (Keys, Colors, Text, Pictures, Sounds, Times, ClockDirections,
    ''' DigitTypes), each value a string named after its option.
    ''' The Description argument of the Add methods is the text an options screen would show;
    ''' this store keeps none.
    ''' </summary>
    Public Class OptionStore

        ''' <summary>
        ''' The program name is appended after the trailing backslash. This gives HKCU\Software\VB
        ''' and VBA Program Settings\ followed by the program name, the same tree that Visual
        ''' Basic's SaveSetting and GetSetting use.
        ''' </summary>
        Private Const cRegistryPath As String = "Software\VB and VBA Program Settings\"

        ''' <summary>
        ''' This set is consulted by KeyDisallowed and, on load, by ReadKey. KeyAdd does not check
        ''' it, so a disallowed key can still be set and saved; at the next load it reads back as
        ''' the registered default.
        ''' </summary>
        Private ReadOnly m_oDisallowedKeys As New HashSet(Of Keys)
        ''' <summary>
        ''' There is one dictionary for each kind, keyed by option name with the default
        ''' case-sensitive comparer. A name lives only in the dictionary of its kind, so two kinds
        ''' may use the same name without clashing.
        ''' </summary>
        Private ReadOnly m_oKeys As New Dictionary(Of String, Keys)
        Private ReadOnly m_oColors As New Dictionary(Of String, System.Drawing.Color)
        Private ReadOnly m_oTexts As New Dictionary(Of String, String)
        Private ReadOnly m_oPictures As New Dictionary(Of String, String)
        Private ReadOnly m_oSounds As New Dictionary(Of String, String)
        Private ReadOnly m_oTimes As New Dictionary(Of String, TimeSpan)
        Private ReadOnly m_oClockDirections As New Dictionary(Of String, GALRARIX.Timing.TimeKeeper.CountDirectionEnum)
        Private ReadOnly m_oDigitTypes As New Dictionary(Of String, GALRARIX.LED.LEDTypeEnum)

        ''' <summary>
        ''' A new store holds no options, so every getter throws KeyNotFoundException until its name
        ''' has been added.
        ''' </summary>
        Public Sub New()
        End Sub

#Region "Registration"

        ''' <summary>A key the previous version would not accept as a shortcut: a stored one reads as the default.</summary>
        Public Sub KeyDisallow(ByVal TheKey As Keys)
            ' Adding a key that is already in the set does nothing.
            m_oDisallowedKeys.Add(TheKey)
        End Sub

        Public Function KeyDisallowed(ByVal TheKey As Keys) As Boolean
            Return m_oDisallowedKeys.Contains(TheKey)
        End Function

        ''' <summary>
        ''' Assignment registers a new name or replaces the value of an existing one. Registering
        ''' after LoadFromRegistry would overwrite the loaded value with this default, which is why
        ''' registration must come first.
        ''' </summary>
        Public Sub KeyAdd(ByVal Name As String, ByVal DefaultValue As Keys, Optional ByVal Description As String = "")
            m_oKeys(Name) = DefaultValue
        End Sub

        Public Sub ColorAdd(ByVal Name As String, ByVal DefaultValue As System.Drawing.Color, Optional ByVal Description As String = "")
            m_oColors(Name) = DefaultValue
        End Sub

        Public Sub TextAdd(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal Description As String = "")
            m_oTexts(Name) = DefaultValue
        End Sub

        ''' <summary>
        ''' PictureAdd alone has an optional default: an empty path, meaning no picture.
        ''' </summary>
        Public Sub PictureAdd(ByVal Name As String, Optional ByVal DefaultValue As String = "", Optional ByVal Description As String = "")
            m_oPictures(Name) = DefaultValue
        End Sub

        Public Sub SoundAdd(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal Description As String = "")
            m_oSounds(Name) = DefaultValue
        End Sub

        Public Sub TimeAdd(ByVal Name As String, ByVal DefaultValue As TimeSpan, Optional ByVal Description As String = "")
            m_oTimes(Name) = DefaultValue
        End Sub

        Public Sub ClockDirectionAdd(ByVal Name As String, ByVal DefaultValue As GALRARIX.Timing.TimeKeeper.CountDirectionEnum, Optional ByVal Description As String = "")
            m_oClockDirections(Name) = DefaultValue
        End Sub

        Public Sub DigitTypeAdd(ByVal Name As String, ByVal DefaultValue As GALRARIX.LED.LEDTypeEnum, Optional ByVal Description As String = "")
            m_oDigitTypes(Name) = DefaultValue
        End Sub

#End Region

#Region "Values"

        ''' <summary>
        ''' Because this is the default property, SBOptions("Buzzer") is the same as
        ''' SBOptions.Key("Buzzer").
        ''' </summary>
        Default Public ReadOnly Property Key(ByVal Name As String) As Keys
            Get
                Return m_oKeys(Name)
            End Get
        End Property

        ''' <summary>
        ''' This is the only settable value. The setter adds the name if it is new, and that name is
        ''' then saved with the rest.
        ''' </summary>
        Public Property Text(ByVal Name As String) As String
            Get
                Return m_oTexts(Name)
            End Get
            Set(ByVal value As String)
                m_oTexts(Name) = value
            End Set
        End Property

        Public ReadOnly Property Color(ByVal Name As String) As System.Drawing.Color
            Get
                Return m_oColors(Name)
            End Get
        End Property

        ''' <summary>The picture's file path; empty for none.</summary>
        Public ReadOnly Property Picture(ByVal Name As String) As String
            Get
                Return m_oPictures(Name)
            End Get
        End Property

        ''' <summary>The sound's file path.</summary>
        Public ReadOnly Property Sound(ByVal Name As String) As String
            Get
                Return m_oSounds(Name)
            End Get
        End Property

        Public ReadOnly Property Time(ByVal Name As String) As TimeSpan
            Get
                Return m_oTimes(Name)
            End Get
        End Property

        Public ReadOnly Property ClockDirection(ByVal Name As String) As GALRARIX.Timing.TimeKeeper.CountDirectionEnum
            Get
                Return m_oClockDirections(Name)
            End Get
        End Property

        Public ReadOnly Property DigitType(ByVal Name As String) As GALRARIX.LED.LEDTypeEnum
            Get
                Return m_oDigitTypes(Name)
            End Get
        End Property

#End Region

#Region "Registry"

        ''' <summary>Reads the registered options that the program saved; the others keep their defaults.</summary>
        Public Sub LoadFromRegistry(ByVal ProgramName As String)
            ' OpenSubKey opens the key read-only and returns Nothing when the program has never
            ' saved, which leaves all defaults in place.
            Using ProgramKey As RegistryKey = Registry.CurrentUser.OpenSubKey(cRegistryPath & ProgramName)
                If ProgramKey Is Nothing Then Return
                ' Each section is read on its own, and a missing section subkey leaves that kind
                ' at its defaults. Pictures and Sounds are plain text, so they share ReadText.
                LoadSection(ProgramKey, "Keys", m_oKeys, AddressOf ReadKey)
                LoadSection(ProgramKey, "Colors", m_oColors, AddressOf ReadColor)
                LoadSection(ProgramKey, "Text", m_oTexts, AddressOf ReadText)
                LoadSection(ProgramKey, "Pictures", m_oPictures, AddressOf ReadText)
                LoadSection(ProgramKey, "Sounds", m_oSounds, AddressOf ReadText)
                LoadSection(ProgramKey, "Times", m_oTimes, AddressOf ReadTime)
                ' AddressOf with an explicit type argument picks the ReadEnum instance for that
                ' enum.
                LoadSection(ProgramKey, "ClockDirections", m_oClockDirections, AddressOf ReadEnum(Of GALRARIX.Timing.TimeKeeper.CountDirectionEnum))
                LoadSection(ProgramKey, "DigitTypes", m_oDigitTypes, AddressOf ReadEnum(Of GALRARIX.LED.LEDTypeEnum))
            End Using
        End Sub

        ''' <summary>Writes every registered option. Keys, colours and the enums are stored as numbers.</summary>
        Public Sub SaveToRegistry(ByVal ProgramName As String)
            ' CreateSubKey opens the key as writable, creating it and any missing parents on the
            ' first save.
            Using ProgramKey As RegistryKey = Registry.CurrentUser.CreateSubKey(cRegistryPath & ProgramName)
                ' Values are stored as numbers. For example, Keys.F1 becomes "112", and Color.Red,
                ' whose ARGB is FFFF0000, becomes "-65536" as a signed Integer.
                SaveSection(ProgramKey, "Keys", m_oKeys, Function(Value) CInt(Value).ToString())
                SaveSection(ProgramKey, "Colors", m_oColors, Function(Value) Value.ToArgb().ToString())
                SaveSection(ProgramKey, "Text", m_oTexts, Function(Value) Value)
                SaveSection(ProgramKey, "Pictures", m_oPictures, Function(Value) Value)
                SaveSection(ProgramKey, "Sounds", m_oSounds, Function(Value) Value)
                ' TimeSpan.ToString gives the constant format, so two minutes becomes "00:02:00",
                ' which ReadTime parses back with the invariant culture.
                SaveSection(ProgramKey, "Times", m_oTimes, Function(Value) Value.ToString())
                SaveSection(ProgramKey, "ClockDirections", m_oClockDirections, Function(Value) CInt(Value).ToString())
                SaveSection(ProgramKey, "DigitTypes", m_oDigitTypes, Function(Value) CInt(Value).ToString())
            End Using
        End Sub

        ''' <summary>
        ''' Reads each registered name of one section. Read returns Nothing for a value it cannot
        ''' use, which then keeps the default like a missing one.
        ''' </summary>
        Private Sub LoadSection(Of T)(ByVal ProgramKey As RegistryKey, ByVal Section As String,
                                      ByVal Values As Dictionary(Of String, T), ByVal Read As Func(Of String, Object))
            Using SectionKey As RegistryKey = ProgramKey.OpenSubKey(Section)
                If SectionKey Is Nothing Then Return
                ' The loop runs over a copy of the names, because setting a value while
                ' enumerating the live Keys collection can end the loop with
                ' InvalidOperationException. Only registered names are looked up, so other
                ' registry values under the section are ignored.
                For Each Name As String In Values.Keys.ToList()
                    ' GetValue gives Nothing for a missing name, and TryCast turns a value of
                    ' another registry kind, such as a DWORD, into Nothing too. Both cases keep
                    ' the default.
                    Dim Stored As String = TryCast(SectionKey.GetValue(Name), String)
                    If Stored Is Nothing Then Continue For
                    Dim Value As Object = Read(Stored)
                    ' DirectCast needs Read to return a boxed T, which each pairing in
                    ' LoadFromRegistry supplies.
                    If Value IsNot Nothing Then Values(Name) = DirectCast(Value, T)
                Next
            End Using
        End Sub

        Private Sub SaveSection(Of T)(ByVal ProgramKey As RegistryKey, ByVal Section As String,
                                      ByVal Values As Dictionary(Of String, T), ByVal Write As Func(Of T, String))
            Using SectionKey As RegistryKey = ProgramKey.CreateSubKey(Section)
                For Each Entry As KeyValuePair(Of String, T) In Values
                    ' A Nothing result is written as an empty string, since RegistryKey.SetValue
                    ' does not take Nothing. A text option set to Nothing therefore reads back as
                    ' empty text.
                    SectionKey.SetValue(Entry.Key, If(Write(Entry.Value), ""))
                Next
            End Using
        End Sub

        Private Function ReadKey(ByVal Stored As String) As Object
            Dim Number As Integer
            ' Text that is not an integer keeps the registered default instead of failing the
            ' whole load.
            If Not Integer.TryParse(Stored, Number) Then Return Nothing
            ' A stored key in the disallowed set is treated like unreadable text. This method is
            ' not Shared because it needs that set.
            If m_oDisallowedKeys.Contains(CType(Number, Keys)) Then Return Nothing
            Return CType(Number, Keys)
        End Function

        Private Shared Function ReadColor(ByVal Stored As String) As Object
            Dim Number As Integer
            If Not Integer.TryParse(Stored, Number) Then Return Nothing
            ' FromArgb with one Integer takes the alpha from the top byte, so "-65536" gives
            ' opaque red.
            Return System.Drawing.Color.FromArgb(Number)
        End Function

        Private Shared Function ReadText(ByVal Stored As String) As Object
            Return Stored
        End Function

        Private Shared Function ReadTime(ByVal Stored As String) As Object
            Dim Value As TimeSpan
            ' Parsing with the invariant culture matches what ToString wrote, whatever the user's
            ' regional settings.
            If Not TimeSpan.TryParse(Stored, Globalization.CultureInfo.InvariantCulture, Value) Then Return Nothing
            Return Value
        End Function

        Private Shared Function ReadEnum(Of TEnum)(ByVal Stored As String) As Object
            Dim Number As Integer
            If Not Integer.TryParse(Stored, Number) Then Return Nothing
            ' Enum.ToObject accepts any integer, including one that matches no named member, and
            ' returns such a value unchanged.
            Return [Enum].ToObject(GetType(TEnum), Number)
        End Function

#End Region

    End Class

End Namespace
