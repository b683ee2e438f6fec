' STAND-IN: a small replacement for Managed DirectX's DirectSound capture, which cannot run here.
' Each *.wav file (16-bit PCM, stereo) in the folder named by DIRECTSOUND_CAPTURE_DIR is one
' capture device; a started capture buffer plays its file in real time, going round at its end.
Imports System.Security.Cryptography
Imports System.Text

Namespace Microsoft.DirectX.DirectSound

Public Enum LockFlag
    FromWriteCursor
End Enum

Public Enum WaveFormatTag As Short
    Pcm = 1
End Enum

Public Structure WaveFormat
    Public Property FormatTag As WaveFormatTag
    Public Property Channels As Short
    Public Property SamplesPerSecond As Integer
    Public Property BitsPerSample As Short
    Public Property BlockAlign As Short
    Public Property AverageBytesPerSecond As Integer
End Structure

Public Structure DeviceInformation
    Public Property Description As String
    Public Property DriverGuid As Guid
    Friend Property FilePath As String
End Structure

''' <summary>The capture devices: one for each WAV file in $DIRECTSOUND_CAPTURE_DIR, in name order.</summary>
Public Class CaptureDevicesCollection
    Implements IEnumerable

    Private ReadOnly _devices As New List(Of DeviceInformation)

    Public Sub New()
        Dim folder As String = Environment.GetEnvironmentVariable("DIRECTSOUND_CAPTURE_DIR")
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return
        Dim files = Directory.GetFiles(folder, "*.wav").OrderBy(Function(f) f, StringComparer.Ordinal)
        For Each file As String In files
            Dim name As String = Path.GetFileName(file)
            Using md5 As MD5 = MD5.Create()
                _devices.Add(New DeviceInformation With {.Description = name, .FilePath = file,
                    .DriverGuid = New Guid(md5.ComputeHash(Encoding.UTF8.GetBytes(name)))})
            End Using
        Next
    End Sub

    Default Public ReadOnly Property Item(index As Integer) As DeviceInformation
        Get
            Return _devices(index)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _devices.GetEnumerator()
    End Function
End Class

''' <summary>An opened capture device: the samples of its WAV file.</summary>
Public Class Capture
    Friend ReadOnly Format As WaveFormat
    Friend ReadOnly Data As Byte()

    Public Sub New(driverGuid As Guid)
        Dim device = New CaptureDevicesCollection().Cast(Of DeviceInformation)().First(Function(d) d.DriverGuid = driverGuid)
        Using reader As New BinaryReader(File.OpenRead(device.FilePath))
            If New String(reader.ReadChars(4)) <> "RIFF" Then Throw New InvalidDataException(device.FilePath & " is not a WAV file")
            reader.ReadInt32()
            reader.ReadChars(4)
            Do While Data Is Nothing
                Dim chunk As New String(reader.ReadChars(4))
                Dim size As Integer = reader.ReadInt32()
                If chunk = "fmt " Then
                    Format = New WaveFormat With {.FormatTag = CType(reader.ReadInt16(), WaveFormatTag), .Channels = reader.ReadInt16(),
                        .SamplesPerSecond = reader.ReadInt32(), .AverageBytesPerSecond = reader.ReadInt32(),
                        .BlockAlign = reader.ReadInt16(), .BitsPerSample = reader.ReadInt16()}
                    reader.ReadBytes(size - 16 + (size And 1))
                ElseIf chunk = "data" Then
                    Data = reader.ReadBytes(size)
                Else
                    reader.ReadBytes(size + (size And 1))
                End If
            Loop
        End Using
    End Sub
End Class

Public Class CaptureBufferDescription
    Public Property Format As WaveFormat
    Public Property BufferBytes As Integer
End Class

''' <summary>
''' Captures the device's file in real time from Start: Read returns the samples at the position
''' that the capture has reached, going round to the file's start at its end.
''' </summary>
Public Class CaptureBuffer
    Private ReadOnly _device As Capture
    Private ReadOnly _clock As New Stopwatch()

    Public Sub New(description As CaptureBufferDescription, device As Capture)
        _device = device
    End Sub

    Public Sub Start(looping As Boolean)
        _clock.Start()
    End Sub

    Public Sub [Stop]()
        _clock.Stop()
    End Sub

    ''' <summary>A new array of the element type and shape given, filled in row-major order.</summary>
    Public Function Read(bufferStartingLocation As Integer, returnedDataType As Type, flag As LockFlag, ParamArray ranks As Integer()) As Array
        Dim result As Array = Array.CreateInstance(returnedDataType, ranks)
        Dim data As Byte() = _device.Data
        Dim block As Integer = _device.Format.BlockAlign
        Dim total As Integer = Buffer.ByteLength(result)
        Dim frames As Long = CLng(_clock.Elapsed.TotalSeconds * _device.Format.SamplesPerSecond)
        Dim position As Integer = CInt(frames Mod (data.Length \ block)) * block
        Dim copied As Integer = 0
        Do While copied < total
            Dim count As Integer = Math.Min(total - copied, data.Length - position)
            Buffer.BlockCopy(data, position, result, copied, count)
            copied += count
            position = 0
        Loop
        Return result
    End Function
End Class

End Namespace
