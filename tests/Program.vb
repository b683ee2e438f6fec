Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading
Imports LedMeter

''' <summary>
''' Starts the program as My.MyApplication does, with a sound folder for the capture stand-in and a
''' board folder for the board stand-in, and drives its form on the test's thread.
''' </summary>
Public Class Program
    Implements IDisposable

    Public Const LeftBoard As String = "1240_63_1_0"
    Public Const RightBoard As String = "1240_63_2_0"
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "vu-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly EffectsFile As String = Path.Combine(Application.StartupPath, "effects.txt")
    Public Form As MainForm

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "boards"))
        Environment.SetEnvironmentVariable("DIRECTSOUND_CAPTURE_DIR", Folder)
        Environment.SetEnvironmentVariable("HID_LIB_DIR", Path.Combine(Folder, "boards"))
        File.Delete(EffectsFile)
        Dim settings = My.Settings
        settings.Speed = 20
        settings.Level = 100
        settings.Seconds = 10
        settings.Autoeffect = 0
        settings.Numb_eff = 0
    End Sub

    Public Function Start() As MainForm
        Dim app As New My.MyApplication()
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Form = CType(app.GetType().GetProperty("MainForm", flags).GetValue(app), MainForm)
        Form.Show()
        Pump(100)
        Return Form
    End Function

    ''' <summary>A device that plays a constant level on each side (a square wave of that amplitude).</summary>
    Public Sub AddSound(name As String, left As Integer, right As Integer)
        Using writer As New BinaryWriter(File.Create(Path.Combine(Folder, name & ".wav")))
            Dim frames As Integer = 22050
            writer.Write("RIFF".ToCharArray()) : writer.Write(36 + frames * 4) : writer.Write("WAVE".ToCharArray())
            writer.Write("fmt ".ToCharArray()) : writer.Write(16) : writer.Write(CShort(1)) : writer.Write(CShort(2))
            writer.Write(44100) : writer.Write(44100 * 4) : writer.Write(CShort(4)) : writer.Write(CShort(16))
            writer.Write("data".ToCharArray()) : writer.Write(frames * 4)
            For i As Integer = 0 To frames - 1
                Dim sign As Integer = If(i Mod 2 = 0, 1, -1)
                writer.Write(CShort(sign * left)) : writer.Write(CShort(sign * right))
            Next
        End Using
    End Sub

    ''' <summary>The amplitude whose level lies the given number of dB steps above the meter's floor (level 100).</summary>
    Public Shared Function Amplitude(offset As Integer) As Integer
        Return CInt(32767 * 10 ^ ((offset - 26) / 20))
    End Function

    Public Sub Attach(board As String)
        File.WriteAllText(Path.Combine(Folder, "boards", board), "")
    End Sub

    Public Function Frames(board As String) As String()
        Return File.ReadAllLines(Path.Combine(Folder, "boards", board))
    End Function

    Public Function Field(Of T)(name As String) As T
        Return CType(GetType(MainForm).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).GetValue(Form), T)
    End Function

    Public Function Lamps(side As String) As Integer()
        Return Enumerable.Range(1, 8).Select(Function(i) CInt(CType(GetType(MainForm).GetProperty(side & "Led" & i).GetValue(Form), InstrumentationLib.Led).Bright)).ToArray()
    End Function

    ''' <summary>What a mouse click does: the control's own click handling.</summary>
    Public Shared Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Public Sub ClickCell(column As Integer, row As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.dgEffectos, {New DataGridViewCellEventArgs(column, row)})
    End Sub

    Public Shared Sub Pump(milliseconds As Integer)
        WaitFor(Function() False, milliseconds)
    End Sub

    ''' <summary>Runs the form's messages until the condition holds or the time is up; returns the condition.</summary>
    Public Shared Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 3000) As Boolean
        Dim clock = Stopwatch.StartNew()
        Do Until condition()
            If clock.ElapsedMilliseconds > milliseconds Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.Close()
        Pump(50)
        Directory.Delete(Folder, True)
        File.Delete(EffectsFile)
    End Sub
End Class
