' Stand-in for Managed DirectX's Microsoft.DirectX.DirectSound, which exists only on Windows.
' It plays nothing: it reads the PCM WAV it is given and prints one line per played note, with
' the effect, the playback rate and how long the sample lasts at that rate, and one line per
' released buffer. Only the members that AlgoSong calls are here.
Imports System.IO
Imports System.Reflection

Public Enum CooperativeLevel
    Priority
End Enum

Public Enum BufferPlayFlags
    [Default]
End Enum

Public Class Device
    Friend CooperativeLevelSet As Boolean

    Public Sub SetCooperativeLevel(ByVal owner As IntPtr, ByVal level As CooperativeLevel)
        CooperativeLevelSet = True
    End Sub
End Class

Public Class BufferDescription
    Public ControlEffects As Boolean
    Public ControlFrequency As Boolean
End Class

Public Structure EffectDescription
    Public GuidEffectClass As Guid
End Structure

''' <summary>
''' The effect classes, each a value of the stand-in's own.
''' </summary>
Public Class DSoundHelper
    Public Shared ReadOnly StandardChorusGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardCompressorGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardDistortionGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardEchoGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardFlangerGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardGargleGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardInteractive3DLevel2ReverbGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardParamEqGuid As Guid = Guid.NewGuid()
    Public Shared ReadOnly StandardWavesReverbGuid As Guid = Guid.NewGuid()
End Class

Public Structure BufferStatus
    Public Playing As Boolean
End Structure

Public Class SecondaryBuffer
    Implements IDisposable
    Private ReadOnly description As BufferDescription
    Private ReadOnly parent As Device
    Private ReadOnly blockAlign As Integer
    Private ReadOnly data As Byte()
    Private rate As Integer
    Private position As Integer
    Private effects As EffectDescription() = {}
    Private playEnds As DateTime = DateTime.MinValue

    ''' <summary>
    ''' Reads the RIFF chunks of a PCM WAV: the format from "fmt " and the samples from "data".
    ''' </summary>
    Public Sub New(ByVal source As Stream, ByVal desc As BufferDescription, ByVal dev As Device)
        description = desc
        parent = dev
        Dim reader As New BinaryReader(source)
        reader.ReadBytes(12)
        Do While data Is Nothing
            Dim id As String = New String(reader.ReadChars(4))
            Dim size As Integer = reader.ReadInt32()
            If id = "fmt " Then
                Dim fmt As Byte() = reader.ReadBytes(size)
                rate = BitConverter.ToInt32(fmt, 4)
                blockAlign = BitConverter.ToInt16(fmt, 12)
            ElseIf id = "data" Then
                data = reader.ReadBytes(size)
            Else
                reader.ReadBytes(size)
            End If
            If size Mod 2 = 1 Then reader.ReadByte()
        Loop
    End Sub

    Public Property Frequency() As Integer
        Get
            Return rate
        End Get
        Set(ByVal value As Integer)
            If Not description.ControlFrequency Then
                Throw New InvalidOperationException("Frequency needs BufferDescription.ControlFrequency.")
            End If
            rate = value
        End Set
    End Property

    Public ReadOnly Property Status() As BufferStatus
        Get
            Return New BufferStatus With {.Playing = DateTime.Now < playEnds}
        End Get
    End Property

    ''' <summary>
    ''' Prints one line for the released buffer, as Play does for the note.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Console.WriteLine("release at " & rate & " Hz")
    End Sub

    Public Sub SetCurrentPosition(ByVal newPosition As Integer)
        position = newPosition
    End Sub

    Public Sub SetEffects(ByVal effectDescriptions As EffectDescription())
        If Not description.ControlEffects Then
            Throw New InvalidOperationException("SetEffects needs BufferDescription.ControlEffects.")
        End If
        If Status.Playing Then
            Throw New InvalidOperationException("SetEffects needs a buffer that is not playing.")
        End If
        effects = effectDescriptions
    End Sub

    Public Sub Play(ByVal priority As Integer, ByVal flags As BufferPlayFlags)
        If Not parent.CooperativeLevelSet Then
            Throw New InvalidOperationException("Play needs a device whose cooperative level was set.")
        End If
        Dim seconds As Double = (data.Length - position) / blockAlign / rate
        playEnds = DateTime.Now.AddSeconds(seconds)
        Dim names As New List(Of String)
        For Each effect As EffectDescription In effects
            For Each field As FieldInfo In GetType(DSoundHelper).GetFields()
                If field.GetValue(Nothing).Equals(effect.GuidEffectClass) Then names.Add(field.Name)
            Next
        Next
        Console.WriteLine(String.Format(Globalization.CultureInfo.InvariantCulture,
            "play {0} at {1} Hz for {2:0.000} s", String.Join(", ", names), rate, seconds))
    End Sub
End Class
