Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives Form1 as the program does: Show runs Load, and each timer raises its Tick as it would.
''' What is played is read from the DirectSound stand-in's lines on standard output.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each entry matches a DSoundHelper field name between "Standard" and "Guid", and the tests
    ''' expect i_fl_eff_1 = k to play entry k - 1, so 1 gives Chorus and 5 gives WavesReverb.
    ''' </summary>
    Private Shared ReadOnly ChordEffects As String() = {"Chorus", "Echo", "Flanger", "Interactive3DLevel2Reverb", "WavesReverb"}
    ''' <summary>
    ''' Both tone timers index this same nine-entry table through i_ton_eff_1 - 1.
    ''' </summary>
    Private Shared ReadOnly ToneEffects As String() = {"Chorus", "Compressor", "Distortion", "Echo", "Flanger", "Gargle", "Interactive3DLevel2Reverb", "ParamEq", "WavesReverb"}
    ''' <summary>
    ''' xUnit builds a new instance of the class for each fact, so every test gets its own freshly
    ''' drawn form and Dispose frees it.
    ''' </summary>
    Private ReadOnly form As New AlgoSong.Form1

    Public Sub New()
        ' Showing the form raises Load, so the settings each test reads are already drawn.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' A wrong name makes GetProperty return Nothing, and the GetValue call then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private Function Timer(ByVal name As String) As Timer
        Return CType(form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Timer)
    End Function

    ''' <summary>
    ''' Raises the timer's Tick as the timer would and returns what the stand-in printed.
    ''' </summary>
    Private Function Tick(ByVal name As String) As String
        Dim output As New StringWriter
        ' The fresh writer catches only the lines printed during this one tick, not those of
        ' earlier ticks.
        Console.SetOut(output)
        ' OnTick is protected on the Windows Forms Timer, so reflection raises Tick at once
        ' without waiting for the interval or needing the timer enabled.
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Timer(name), {EventArgs.Empty})
        Return output.ToString().Trim()
    End Function

    ''' <summary>
    ''' Waits until every note played so far has ended, then counts the buffers that the next tick
    ''' releases.
    ''' </summary>
    Private Function ReleasedAfterTheNotesEnd(ByVal name As String) As Integer
        ' A note ends once DateTime.Now passes its end time, computed as data bytes / blockAlign /
        ' rate; 8000 bytes with blockAlign 2 at 40000 Hz last 0.1 s, so this wait must outlast the
        ' longest note.
        Threading.Thread.Sleep(500)
        Return Tick(name).Split(ControlChars.Lf).Count(Function(line) line.StartsWith("release at "))
    End Function

    Private Shared Function Played(ByVal effect As String) As String
        ' "Echo" gives "play StandardEchoGuid at ", which matches only while exactly one effect is
        ' set, since several names are joined with ", ".
        Return "play Standard" & effect & "Guid at "
    End Function

    <Fact>
    Public Sub LoadDrawsTheSettingsAndShowsThem()
        Dim rates As Integer() = {form.i_ton_1, form.i_ton_2, form.i_ton_3, form.i_ton_4}
        Assert.All(rates, Sub(rate) Assert.InRange(rate, 30000, 70000))
        ' Each rate gets a leading space before the join, so 40000 and 50000 give " 40000 :
        ' 50000".
        Assert.Equal(String.Join(" : ", rates.Select(Function(rate) " " & rate)), form.Controls("Label4").Text)
        Assert.Contains(Timer("Flaeche_Timer").Interval, {4000, 8000})
        Assert.Equal(" " & Timer("Flaeche_Timer").Interval & " ms", form.Controls("Label6").Text)
        Assert.Contains(Timer("Ton_Timer").Interval, {500, 1000})
        Assert.Equal(" " & Timer("Ton_Timer").Interval & " ms", form.Controls("Label8").Text)
        Assert.Contains(Timer("Ton2_Timer").Interval, {125, 250, 1000, 2000, 4000, 8000})
        Assert.Equal(" " & Timer("Ton2_Timer").Interval & " ms", form.Controls("Label10").Text)
        Dim names As String() = {"C Maj H", "C Maj L", "C Min H", "C Min L", "F Maj H", "F Maj L", "F Min H", "F Min L", "G Maj H", "G Maj L", "G Min H", "G Min L"}
        Dim chords As Integer() = {form.i_fl_1, form.i_fl_2, form.i_fl_3, form.i_fl_4}
        ' Chord numbers 1 to 12 index names by chord - 1, and each is paired with the base rate at
        ' the same position.
        Assert.Equal(String.Join("     ", chords.Select(Function(chord, k) names(chord - 1) & " +  " & rates(k))), form.Controls("Label3").Text)
    End Sub

    <Fact>
    Public Sub ChordTicksStartTheToneTimersAndLoopFourChords()
        ' Both tone timers stay off until the first chord tick.
        Assert.False(Timer("Ton_Timer").Enabled Or Timer("Ton2_Timer").Enabled)
        ' The fifth tick expects the first rate again, showing that the sequence wraps after four.
        For Each rate As Integer In {form.i_fl_fq_1, form.i_fl_fq_2, form.i_fl_fq_3, form.i_fl_fq_4, form.i_fl_fq_1}
            Assert.StartsWith(Played(ChordEffects(form.i_fl_eff_1 - 1)) & rate & " Hz", Tick("Flaeche_Timer"))
            Assert.True(Timer("Ton_Timer").Enabled And Timer("Ton2_Timer").Enabled)
        Next
        ' The five notes played above are expected to yield five releases once they have ended.
        Assert.Equal(5, ReleasedAfterTheNotesEnd("Flaeche_Timer"))
    End Sub

    <Fact>
    Public Sub FirstToneTicksLoopTheBaseRates()
        For Each rate As Integer In {form.i_ton_1, form.i_ton_2, form.i_ton_3, form.i_ton_4, form.i_ton_1}
            Assert.StartsWith(Played(ToneEffects(form.i_ton_eff_1 - 1)) & rate & " Hz", Tick("Ton_Timer"))
        Next
        Assert.Equal(5, ReleasedAfterTheNotesEnd("Ton_Timer"))
    End Sub

    <Fact>
    Public Sub SecondToneTicksLoopTwiceTheBaseRates()
        For Each rate As Integer In {form.i_ton_1, form.i_ton_2, form.i_ton_3, form.i_ton_4, form.i_ton_1}
            ' The second sequence doubles each base rate, so 35000 is expected as 70000 Hz.
            Assert.StartsWith(Played(ToneEffects(form.i_ton_eff_1 - 1)) & 2 * rate & " Hz", Tick("Ton2_Timer"))
        Next
        Assert.Equal(5, ReleasedAfterTheNotesEnd("Ton2_Timer"))
    End Sub

    <Fact>
    Public Sub ChordEffectFollowsPlaynotesTable()
        For index As Integer = 1 To ChordEffects.Length
            form.i_fl_eff_1 = index
            Assert.StartsWith(Played(ChordEffects(index - 1)), Tick("Flaeche_Timer"))
        Next
    End Sub

    <Fact>
    Public Sub ToneEffectFollowsTheTableOfBothToneSequences()
        For index As Integer = 1 To ToneEffects.Length
            form.i_ton_eff_1 = index
            Assert.StartsWith(Played(ToneEffects(index - 1)), Tick("Ton_Timer"))
            ' The same setting must pick the same effect on both tone timers.
            Assert.StartsWith(Played(ToneEffects(index - 1)), Tick("Ton2_Timer"))
        Next
    End Sub
End Class
