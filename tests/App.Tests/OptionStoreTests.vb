Imports GALRARIX.Options
Imports GALRARIX.LED
Imports GALRARIX.Timing
Imports Microsoft.Win32

''' <summary>
''' Each test gets its own program name, and with it its own registry key, which Dispose removes
''' afterwards.
''' </summary>
Public Class OptionStoreTests
    Implements IDisposable

    ''' <summary>
    ''' The "N" format writes the GUID as 32 hex digits without hyphens, so runs do not share a key.
    ''' </summary>
    Private ReadOnly m_sProgramName As String = "OptionStoreTests " & Guid.NewGuid().ToString("N")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This is the key that VB's SaveSetting and GetSetting use. False keeps the delete quiet
        ' when a test wrote nothing.
        Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\" & m_sProgramName, False)
    End Sub

    ''' <summary>The registrations of the v2 program, one of each kind, with the given defaults.</summary>
    Private Shared Function NewStore(ByVal TextDefault As String, ByVal KeyDefault As Keys) As OptionStore
        Dim Store As New OptionStore()
        ' Escape is registered as not allowed, so a stored Escape cannot replace a key default.
        Store.KeyDisallow(Keys.Escape)
        Store.KeyAdd("StartStopClock", KeyDefault)
        Store.KeyAdd("Buzzer", Keys.B, "")
        Store.ColorAdd("Text", Color.White)
        Store.TextAdd("Period", TextDefault)
        ' A numeric default is read back as the text "1".
        Store.TextAdd("ShowControlScreen", 1)
        Store.PictureAdd("ScoreboardPicture")
        Store.SoundAdd("Buzzer", "BuzzerLoop.wav")
        Store.TimeAdd("PeriodLength1", TimeSpan.FromMinutes(2))
        Store.ClockDirectionAdd("PeriodDirection", TimeKeeper.CountDirectionEnum.Down)
        Store.DigitTypeAdd("DigitType", LEDTypeEnum.Segments, "")
        Return Store
    End Function

    <Fact>
    Public Sub SavedValuesAreReadBackByAFreshStore()
        ' After loading, only the two texts are changed before the save.
        Dim Saved As OptionStore = NewStore("Period", Keys.S)
        Saved.LoadFromRegistry(m_sProgramName)
        Saved.Text("Period") = "Round"
        Saved.Text("ShowControlScreen") = 0
        Saved.SaveToRegistry(m_sProgramName)
        ' Writes three sections straight into the registry, one subkey per kind of option, to
        ' check that loading reads values the store did not save itself.
        Using SectionKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\" & m_sProgramName & "\Pictures")
            SectionKey.SetValue("ScoreboardPicture", "/tmp/logo.png")
        End Using
        Using SectionKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\" & m_sProgramName & "\Times")
            SectionKey.SetValue("PeriodLength1", "00:01:30")
        End Using
        Using SectionKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\" & m_sProgramName & "\DigitTypes")
            ' Digit types are stored as the enum's number in text form, and times as "hh:mm:ss".
            SectionKey.SetValue("DigitType", CInt(LEDTypeEnum.Dots59).ToString())
        End Using

        ' The defaults for Period and StartStopClock differ from those of the saved store, so
        ' matching values below can only come from the registry.
        Dim Loaded As OptionStore = NewStore("Other", Keys.Q)
        Loaded.LoadFromRegistry(m_sProgramName)

        Assert.Equal("Round", Loaded.Text("Period"))
        Assert.Equal("0", Loaded.Text("ShowControlScreen"))
        ' The default indexer reads the key of that name, as Key does.
        Assert.Equal(Keys.S, Loaded("StartStopClock"))
        Assert.Equal(Keys.B, Loaded.Key("Buzzer"))
        Assert.Equal(Color.White.ToArgb(), Loaded.Color("Text").ToArgb())
        Assert.Equal("/tmp/logo.png", Loaded.Picture("ScoreboardPicture"))
        ' The sound, color and direction defaults are the same in both stores, so these checks
        ' show only that nothing overwrote them.
        Assert.Equal("BuzzerLoop.wav", Loaded.Sound("Buzzer"))
        Assert.Equal(New TimeSpan(0, 1, 30), Loaded.Time("PeriodLength1"))
        Assert.Equal(TimeKeeper.CountDirectionEnum.Down, Loaded.ClockDirection("PeriodDirection"))
        Assert.Equal(LEDTypeEnum.Dots59, Loaded.DigitType("DigitType"))
    End Sub

    <Fact>
    Public Sub MissingUnreadableAndDisallowedValuesKeepTheirDefaults()
        Using SectionKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\" & m_sProgramName & "\Keys")
            ' Escape is stored under StartStopClock, which the store disallows. Buzzer gets the
            ' key's name instead of its number.
            SectionKey.SetValue("StartStopClock", CInt(Keys.Escape).ToString())
            SectionKey.SetValue("Buzzer", "B")
        End Using
        Using SectionKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\" & m_sProgramName & "\Times")
            ' This text does not parse as a time.
            SectionKey.SetValue("PeriodLength1", "two minutes")
        End Using

        Dim Loaded As OptionStore = NewStore("Period", Keys.S)
        Loaded.LoadFromRegistry(m_sProgramName)

        ' The disallowed Escape leaves the default S in place.
        Assert.Equal(Keys.S, Loaded("StartStopClock"))
        ' Buzzer ends up as B, its default, whatever is made of the name "B".
        Assert.Equal(Keys.B, Loaded("Buzzer"))
        Assert.Equal(TimeSpan.FromMinutes(2), Loaded.Time("PeriodLength1"))
        Assert.Equal("Period", Loaded.Text("Period"))
        Assert.Equal("1", Loaded.Text("ShowControlScreen"))
        ' Options with nothing stored read back their defaults. A picture registered without a
        ' default reads as an empty string.
        Assert.Equal("", Loaded.Picture("ScoreboardPicture"))
        Assert.Equal(LEDTypeEnum.Segments, Loaded.DigitType("DigitType"))
    End Sub
End Class
