' Plays a looping generative sound piece through DirectSound, built from random choices made once
' when the form loads. Form1_Load picks four wave-resource indices, four playback frequencies, one
' effect code per voice and the timer intervals, and shows them in labels. Three timers each step
' a counter through four values and call playnote, playtone or playtone2. Each call makes a new
' effect-capable SecondaryBuffer on the shared fxdevice, sets its frequency, attaches one standard
' effect and starts it. Finished buffers are disposed from the shared fxbuffers list at the next
' call.
Imports Microsoft.DirectX.DirectSound

Public Class Form1
    ''' <summary>
    ''' Created and given its cooperative level in Form1_Load; every SecondaryBuffer below is made
    ''' on it, so no play method may run before Load.
    ''' </summary>
    Dim fxdevice As Device
    ''' <summary>
    ''' Holds each started buffer so it stays referenced while it sounds; a play method's RemoveAll
    ''' pass disposes and drops the ones that have stopped, so the buffers from the last calls stay
    ''' until another note starts.
    ''' </summary>
    Dim fxbuffers As New List(Of SecondaryBuffer)
    ''' <summary>
    ''' Wave-resource indices for the four pad steps, drawn in Form1_Load from 1 to 12 and passed to
    ''' playnote as var_fn, where 1 to 12 select f01 to f12.
    ''' </summary>
    Public i_fl_1 As Integer
    Public i_fl_2 As Integer
    Public i_fl_3 As Integer
    Public i_fl_4 As Integer

    ''' <summary>
    ''' Playback frequencies for the four pad steps, copied from i_ton_1 to i_ton_4 in Form1_Load,
    ''' so the pad and the Ton_Timer voice share the same four values.
    ''' </summary>
    Public i_fl_fq_1 As Integer
    Public i_fl_fq_2 As Integer
    Public i_fl_fq_3 As Integer
    Public i_fl_fq_4 As Integer

    ''' <summary>
    ''' One effect code, 1 to 5, used by all four pad steps; it indexes playnote's five-way effect
    ''' table.
    ''' </summary>
    Public i_fl_eff_1 As Integer

    ''' <summary>
    ''' Playback frequencies from 30000 to 70000, drawn once in Form1_Load; Ton_Timer plays them as
    ''' they are and Ton2_Timer plays each one doubled.
    ''' </summary>
    Public i_ton_1 As Integer
    Public i_ton_2 As Integer
    Public i_ton_3 As Integer
    Public i_ton_4 As Integer


    ''' <summary>
    ''' Effect code from 1 to 9 shared by both tone voices; it indexes the nine-way table that
    ''' playtone and playtone2 both use.
    ''' </summary>
    Public i_ton_eff_1 As Integer

    ''' <summary>
    ''' Step counters, one per timer: each tick raises its counter to 1, 2, 3 or 4 and the fourth
    ''' step resets it to 0, so each voice loops over four notes.
    ''' </summary>
    Public i_taktzaehler_fl As Integer
    Public i_taktzaehler_ton As Integer
    Public i_taktzaehler_ton2 As Integer

    ''' <summary>
    ''' Builds one buffer from a wave resource chosen by var_fn (1 to 12 give f01 to f12, 13 gives
    ''' t01), plays it at var_f samples per second with the pad's effect table (1 chorus, 2 echo, 3
    ''' flanger, 4 I3DL2 reverb, 5 waves reverb), and records it in fxbuffers.
    ''' </summary>
    Private Sub playnote(ByVal var_fn As Integer, ByVal var_eff As Integer, ByVal var_f As Integer)
        Dim requestedBufferDescription As BufferDescription
        requestedBufferDescription = New BufferDescription()
        Dim effectDescriptions(0) As EffectDescription
        Dim secondaryBuffer As SecondaryBuffer
        ' Both control flags must be requested when the buffer is created, because DirectSound
        ' allows setting Frequency and calling SetEffects only on buffers made with them.
        requestedBufferDescription.ControlEffects = True
        requestedBufferDescription.ControlFrequency = True

        ' Only one of these tests matches a given var_fn, so each call creates exactly one new
        ' buffer from a fresh copy of the resource stream.
        If var_fn = 1 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f01, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 2 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f02, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 3 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f03, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 4 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f04, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 5 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f05, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 6 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f06, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 7 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f07, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 8 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f08, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 9 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f09, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 10 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f10, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 11 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f11, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 12 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f12, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 13 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.t01, requestedBufferDescription, fxdevice)
        End If
        ' Set the frequency
        secondaryBuffer.Frequency = var_f
            ' Play the secondaryBuffer in the primary position
            secondaryBuffer.SetCurrentPosition(0)
        ' effectDescriptions holds a single entry, so at most one effect is attached; the code
        ' picks which standard effect class it names.
        If var_eff = 1 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardChorusGuid
        End If
        If var_eff = 2 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardEchoGuid
        End If
        If var_eff = 3 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardFlangerGuid
        End If
        If var_eff = 4 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardInteractive3DLevel2ReverbGuid
        End If
        If var_eff = 5 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardWavesReverbGuid
        End If
        ' DirectSound accepts effects only while a buffer is stopped, so this has to come before
        ' Play.
        secondaryBuffer.SetEffects(effectDescriptions)
        ' Runs releasebuffer on every tracked buffer, disposing each one that has stopped and
        ' removing it from the list; the new buffer is not in the list yet, so this pass never
        ' touches it.
        fxbuffers.RemoveAll(AddressOf releasebuffer)
        ' Plays once from the position set above; the Default flag means no looping, so the buffer
        ' stops at the end of its data and a later RemoveAll pass collects it.
        secondaryBuffer.Play(0, BufferPlayFlags.Default)
        ' Added only after the cleanup pass, so the list keeps every buffer that may still be
        ' sounding.
        fxbuffers.Add(secondaryBuffer)
    End Sub
    ''' <summary>
    ''' Disposes a buffer whose note has ended, so that RemoveAll drops it from fxbuffers.
    ''' </summary>
    Private Function releasebuffer(ByVal buffer As SecondaryBuffer) As Boolean
        ' A buffer still playing returns False and stays in the list for a later pass.
        If buffer.Status.Playing Then Return False
        ' Disposing before returning True frees the buffer's resources as RemoveAll drops it.
        buffer.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Works like playnote but uses the nine-way effect table (1 chorus, 2 compressor, 3
    ''' distortion, 4 echo, 5 flanger, 6 gargle, 7 I3DL2 reverb, 8 parametric EQ, 9 waves reverb);
    ''' Ton_Timer always calls it with var_fn 13, so it plays t01.
    ''' </summary>
    Private Sub playtone(ByVal var_fn As Integer, ByVal var_eff As Integer, ByVal var_f As Integer)
        Dim requestedBufferDescription As BufferDescription
        requestedBufferDescription = New BufferDescription()
        Dim effectDescriptions(0) As EffectDescription
        Dim secondaryBuffer As SecondaryBuffer
        requestedBufferDescription.ControlEffects = True
        requestedBufferDescription.ControlFrequency = True

        If var_fn = 1 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f01, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 2 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f02, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 3 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f03, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 4 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f04, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 5 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f05, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 6 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f06, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 7 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f07, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 8 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f08, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 9 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f09, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 10 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f10, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 11 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f11, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 12 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f12, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 13 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.t01, requestedBufferDescription, fxdevice)
        End If
        ' Set the frequency
        secondaryBuffer.Frequency = var_f
        ' Play the secondaryBuffer in the primary position
        secondaryBuffer.SetCurrentPosition(0)
        ' These codes line up with the range of i_ton_eff_1, 1 to 9, so every drawn value selects
        ' an effect.
        If var_eff = 1 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardChorusGuid
        End If
        If var_eff = 2 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardCompressorGuid
        End If
        If var_eff = 3 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardDistortionGuid
        End If
        If var_eff = 4 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardEchoGuid
        End If
        If var_eff = 5 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardFlangerGuid
        End If
        If var_eff = 6 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardGargleGuid
        End If
        If var_eff = 7 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardInteractive3DLevel2ReverbGuid
        End If
        If var_eff = 8 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardParamEqGuid
        End If
        If var_eff = 9 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardWavesReverbGuid
        End If
        secondaryBuffer.SetEffects(effectDescriptions)
        fxbuffers.RemoveAll(AddressOf releasebuffer)
        secondaryBuffer.Play(0, BufferPlayFlags.Default)
        fxbuffers.Add(secondaryBuffer)
    End Sub
    ''' <summary>
    ''' Same steps and effect table as playtone; Ton2_Timer calls it with doubled frequencies and on
    ''' its own interval, so its buffers overlap with the other voices in the shared fxbuffers list.
    ''' </summary>
    Private Sub playtone2(ByVal var_fn As Integer, ByVal var_eff As Integer, ByVal var_f As Integer)
        Dim requestedBufferDescription As BufferDescription
        requestedBufferDescription = New BufferDescription()
        Dim effectDescriptions(0) As EffectDescription
        Dim secondaryBuffer As SecondaryBuffer
        requestedBufferDescription.ControlEffects = True
        requestedBufferDescription.ControlFrequency = True

        If var_fn = 1 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f01, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 2 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f02, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 3 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f03, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 4 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f04, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 5 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f05, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 6 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f06, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 7 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f07, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 8 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f08, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 9 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f09, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 10 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f10, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 11 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f11, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 12 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.f12, requestedBufferDescription, fxdevice)
        End If
        If var_fn = 13 Then
            secondaryBuffer = New SecondaryBuffer(My.Resources.t01, requestedBufferDescription, fxdevice)
        End If
        ' Set the frequency
        secondaryBuffer.Frequency = var_f

            ' Play the secondaryBuffer in the primary position
            secondaryBuffer.SetCurrentPosition(0)
        If var_eff = 1 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardChorusGuid
        End If
        If var_eff = 2 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardCompressorGuid
        End If
        If var_eff = 3 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardDistortionGuid
        End If
        If var_eff = 4 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardEchoGuid
        End If
        If var_eff = 5 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardFlangerGuid
        End If
        If var_eff = 6 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardGargleGuid
        End If
        If var_eff = 7 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardInteractive3DLevel2ReverbGuid
        End If
        If var_eff = 8 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardParamEqGuid
        End If
        If var_eff = 9 Then
            effectDescriptions(0).GuidEffectClass = DSoundHelper.StandardWavesReverbGuid
        End If
        secondaryBuffer.SetEffects(effectDescriptions)
        fxbuffers.RemoveAll(AddressOf releasebuffer)
        secondaryBuffer.Play(0, BufferPlayFlags.Default)
        fxbuffers.Add(secondaryBuffer)
    End Sub


    ''' <summary>
    ''' Sets up the device, draws every random parameter, picks the three timer intervals and fills
    ''' the labels. Values assigned from Rnd expressions to Integer are rounded, so the ranges below
    ''' come from rounding a Double.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        i_taktzaehler_fl = 0
        i_taktzaehler_ton = 0
        fxdevice = New Device
        ' Priority level is set against this form's window handle before any buffer is made; the
        ' play methods rely on this device being ready.
        fxdevice.SetCooperativeLevel(Me.Handle, CooperativeLevel.Priority)
        Dim i_tf_ton As Integer
        Dim i_tf_fl As Integer
        Dim i_tf_ton2 As Integer

        Randomize()
        ' Only the pad timer is enabled here; the two tone timers start at its first tick, so the
        ' tones begin one pad interval after load.
        Flaeche_Timer.Enabled = True

        Randomize()
        ' 40000 * Rnd() + 30000 lies in 30000 to 70000; for example Rnd = 0.25 gives 10000 + 30000
        ' = 40000.
        i_ton_1 = (40000 * Rnd()) + 30000
        Randomize()
        i_ton_2 = (40000 * Rnd()) + 30000
        Randomize()
        i_ton_3 = (40000 * Rnd()) + 30000
        Randomize()
        i_ton_4 = (40000 * Rnd()) + 30000

        ' 8 * Rnd() + 1 lies in 1 to 9 after rounding, matching the nine effect codes of playtone.
        i_ton_eff_1 = (8 * Rnd()) + 1
        Label4.Text = Str(i_ton_1) & " : " & Str(i_ton_2) & " : " & Str(i_ton_3) & " : " & Str(i_ton_4)

        Randomize()
        ' 1 * Rnd() + 1 lies between 1 and 2, so rounding gives only 1 or 2: for example Rnd = 0.7
        ' gives 1.7, stored as 2, so the interval is 1000 ms.
        i_tf_ton = (1 * Rnd()) + 1
        If i_tf_ton = 1 Then
            Ton_Timer.Interval = 500
        End If
        If i_tf_ton >= 2 Then
            Ton_Timer.Interval = 1000
        End If
        If i_tf_ton < 1 Then
            Label6.Text = "< Error"
        End If
        Label8.Text = Str(Ton_Timer.Interval) & " ms"



        Randomize()
        ' 5 * Rnd() + 1 rounds to 1 through 6, so one of these six tests always matches; 1 and 6
        ' come up about half as often as 2 to 5 because each of them covers only half a unit of
        ' Rnd's range.
        i_tf_ton2 = (5 * Rnd()) + 1
        If i_tf_ton2 = 1 Then
            Ton2_Timer.Interval = 125
        End If
        If i_tf_ton2 = 2 Then
            Ton2_Timer.Interval = 250
        End If
        If i_tf_ton2 = 3 Then
            Ton2_Timer.Interval = 1000
        End If
        If i_tf_ton2 = 4 Then
            Ton2_Timer.Interval = 2000
        End If
        If i_tf_ton2 = 5 Then
            Ton2_Timer.Interval = 4000
        End If
        If i_tf_ton2 = 6 Then
            Ton2_Timer.Interval = 8000
        End If

        If i_tf_ton2 < 1 Then
            Label10.Text = "< Error"
        End If
        Label10.Text = Str(Ton2_Timer.Interval) & " ms"

        ' 11 * Rnd() + 1 rounds to 1 through 12, the pad indices that playnote maps to f01 to f12,
        ' so the pad never uses t01.
        i_fl_1 = (11 * Rnd()) + 1
        i_fl_2 = (11 * Rnd()) + 1
        i_fl_3 = (11 * Rnd()) + 1
        i_fl_4 = (11 * Rnd()) + 1
        ' 4 * Rnd() + 1 rounds to 1 through 5, the codes in playnote's effect table.
        i_fl_eff_1 = (4 * Rnd()) + 1
        Randomize()
        ' Same rounding as i_tf_ton: only 1 or 2 come out, giving a pad step of 4000 or 8000 ms.
        i_tf_fl = (1 * Rnd()) + 1
        If i_tf_fl = 1 Then
            Flaeche_Timer.Interval = 4000
        End If
        If i_tf_fl >= 2 Then
            Flaeche_Timer.Interval = 8000
        End If
        If i_tf_fl < 1 Then
            Label6.Text = "< Error"
        End If
        Label6.Text = Str(Flaeche_Timer.Interval) & " ms"


        ' The pad reuses the tone frequencies step for step, so pad step n and tone step n share
        ' one pitch value.
        i_fl_fq_1 = i_ton_1
        i_fl_fq_2 = i_ton_2
        i_fl_fq_3 = i_ton_3
        i_fl_fq_4 = i_ton_4
        Label3.Text = ""
        ' Str returns the number with a leading space, which is turned back into a number to
        ' compare with the literal, so each test works as a plain integer test; for example i_fl_1
        ' = 5 with i_fl_fq_1 = 45000 appends "F Maj H +  45000" and spacing.
        If (Str(i_fl_1) = 1) Then
            Label3.Text = Label3.Text & "C Maj H + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 2) Then
            Label3.Text = Label3.Text & "C Maj L + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 3) Then
            Label3.Text = Label3.Text & "C Min H + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 4) Then
            Label3.Text = Label3.Text & "C Min L + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 5) Then
            Label3.Text = Label3.Text & "F Maj H + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 6) Then
            Label3.Text = Label3.Text & "F Maj L + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 7) Then
            Label3.Text = Label3.Text & "F Min H + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 8) Then
            Label3.Text = Label3.Text & "F Min L + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 9) Then
            Label3.Text = Label3.Text & "G Maj H + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 10) Then
            Label3.Text = Label3.Text & "G Maj L + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 11) Then
            Label3.Text = Label3.Text & "G Min H + " & Str(i_fl_fq_1) & "     "
        End If
        If (Str(i_fl_1) = 12) Then
            Label3.Text = Label3.Text & "G Min L + " & Str(i_fl_fq_1) & "     "
        End If

        If (Str(i_fl_2) = 1) Then
            Label3.Text = Label3.Text & "C Maj H + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 2) Then
            Label3.Text = Label3.Text & "C Maj L + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 3) Then
            Label3.Text = Label3.Text & "C Min H + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 4) Then
            Label3.Text = Label3.Text & "C Min L + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 5) Then
            Label3.Text = Label3.Text & "F Maj H + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 6) Then
            Label3.Text = Label3.Text & "F Maj L + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 7) Then
            Label3.Text = Label3.Text & "F Min H + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 8) Then
            Label3.Text = Label3.Text & "F Min L + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 9) Then
            Label3.Text = Label3.Text & "G Maj H + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 10) Then
            Label3.Text = Label3.Text & "G Maj L + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 11) Then
            Label3.Text = Label3.Text & "G Min H + " & Str(i_fl_fq_2) & "     "
        End If
        If (Str(i_fl_2) = 12) Then
            Label3.Text = Label3.Text & "G Min L + " & Str(i_fl_fq_2) & "     "
        End If

        If (Str(i_fl_3) = 1) Then
            Label3.Text = Label3.Text & "C Maj H + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 2) Then
            Label3.Text = Label3.Text & "C Maj L + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 3) Then
            Label3.Text = Label3.Text & "C Min H + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 4) Then
            Label3.Text = Label3.Text & "C Min L + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 5) Then
            Label3.Text = Label3.Text & "F Maj H + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 6) Then
            Label3.Text = Label3.Text & "F Maj L + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 7) Then
            Label3.Text = Label3.Text & "F Min H + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 8) Then
            Label3.Text = Label3.Text & "F Min L + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 9) Then
            Label3.Text = Label3.Text & "G Maj H + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 10) Then
            Label3.Text = Label3.Text & "G Maj L + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 11) Then
            Label3.Text = Label3.Text & "G Min H + " & Str(i_fl_fq_3) & "     "
        End If
        If (Str(i_fl_3) = 12) Then
            Label3.Text = Label3.Text & "G Min L + " & Str(i_fl_fq_3) & "     "
        End If

        ' The fourth entry adds no trailing spaces because it ends the label text.
        If (Str(i_fl_4) = 1) Then
            Label3.Text = Label3.Text & "C Maj H + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 2) Then
            Label3.Text = Label3.Text & "C Maj L + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 3) Then
            Label3.Text = Label3.Text & "C Min H + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 4) Then
            Label3.Text = Label3.Text & "C Min L + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 5) Then
            Label3.Text = Label3.Text & "F Maj H + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 6) Then
            Label3.Text = Label3.Text & "F Maj L + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 7) Then
            Label3.Text = Label3.Text & "F Min H + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 8) Then
            Label3.Text = Label3.Text & "F Min L + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 9) Then
            Label3.Text = Label3.Text & "G Maj H + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 10) Then
            Label3.Text = Label3.Text & "G Maj L + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 11) Then
            Label3.Text = Label3.Text & "G Min H + " & Str(i_fl_fq_4)
        End If
        If (Str(i_fl_4) = 12) Then
            Label3.Text = Label3.Text & "G Min L + " & Str(i_fl_fq_4)
        End If
    End Sub
    ''' <summary>
    ''' Each tick plays one pad step, cycling 1, 2, 3, 4; step 4 resets the counter, so the next
    ''' tick starts again at i_fl_1.
    ''' </summary>
    Private Sub Flaeche_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Flaeche_Timer.Tick
        ' Setting Enabled on every tick has an effect only the first time; after that the tone
        ' timers keep their own intervals.
        Ton_Timer.Enabled = True
        Ton2_Timer.Enabled = True
        ' The counter moves before the tests, so it is 1 on the first tick after load.
        i_taktzaehler_fl = (i_taktzaehler_fl + 1)
        If i_taktzaehler_fl = 1 Then
            Call playnote(i_fl_1, i_fl_eff_1, i_fl_fq_1)
        End If
        If i_taktzaehler_fl = 2 Then
            Call playnote(i_fl_2, i_fl_eff_1, i_fl_fq_2)
        End If
        If i_taktzaehler_fl = 3 Then
            Call playnote(i_fl_3, i_fl_eff_1, i_fl_fq_3)
        End If
        If i_taktzaehler_fl = 4 Then
            Call playnote(i_fl_4, i_fl_eff_1, i_fl_fq_4)
            ' Resetting inside the step-4 branch keeps the counter from ever reaching 5, which no
            ' branch would handle.
            i_taktzaehler_fl = 0
        End If
    End Sub

    ''' <summary>
    ''' Cycles the four tone frequencies in order on every tick, always playing t01 through playtone
    ''' with the shared effect code.
    ''' </summary>
    Private Sub Ton_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ton_Timer.Tick
        i_taktzaehler_ton = i_taktzaehler_ton + 1

        If i_taktzaehler_ton = 1 Then
            Call playtone(13, i_ton_eff_1, i_ton_1)
        End If
        If i_taktzaehler_ton = 2 Then
            Call playtone(13, i_ton_eff_1, i_ton_2)
        End If
        If i_taktzaehler_ton = 3 Then
            Call playtone(13, i_ton_eff_1, i_ton_3)
        End If
        If i_taktzaehler_ton = 4 Then
            Call playtone(13, i_ton_eff_1, i_ton_4)
            i_taktzaehler_ton = 0
        End If

    End Sub

    ''' <summary>
    ''' Plays the same four frequencies as Ton_Timer but doubled, for example 40000 becomes 80000,
    ''' so the doubled values span 60000 to 140000.
    ''' </summary>
    Private Sub Ton2_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ton2_Timer.Tick
        i_taktzaehler_ton2 = i_taktzaehler_ton2 + 1
        If i_taktzaehler_ton2 = 1 Then
            ' Each step plays t01 at twice the matching Ton_Timer frequency; the counter wraps
            ' after step 4 the same way as the other two timers.
            Call playtone2(13, i_ton_eff_1, i_ton_1 + i_ton_1)
        End If
        If i_taktzaehler_ton2 = 2 Then
            Call playtone2(13, i_ton_eff_1, i_ton_2 + i_ton_2)
        End If
        If i_taktzaehler_ton2 = 3 Then
            Call playtone2(13, i_ton_eff_1, i_ton_3 + i_ton_3)
        End If
        If i_taktzaehler_ton2 = 4 Then
            Call playtone2(13, i_ton_eff_1, i_ton_4 + i_ton_4)
            i_taktzaehler_ton2 = 0
        End If

    End Sub
End Class
