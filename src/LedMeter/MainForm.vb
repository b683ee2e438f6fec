Imports InstrumentationLib
Imports System.Threading
Imports System.Collections.Specialized
Imports Microsoft.DirectX.DirectSound

Namespace LedMeter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents dgEffectos As System.Windows.Forms.DataGridView
    Friend WithEvents dataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chbTime As InstrumentationLib._CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chbPause As InstrumentationLib._CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chbManual As InstrumentationLib._CheckBox

#Region "Datos"
    ''' <summary>
    ''' Must match the eight LeftLed and eight RightLed fields declared above. Changing it without
    ''' adding or removing lights leaves the count and the controls out of step.
    ''' </summary>
    Private Const _ledsPerSide As Integer = 8
    ''' <summary>
    ''' Shared, so every MainForm instance reads the same device list. Refresh it here, not per
    ''' form.
    ''' </summary>
    Public Shared audioDevices As CaptureDevicesCollection        'The sound device list
    Private Shared _savedEffects As StringCollection
    '
    Private _isCapturing As Boolean                       'Estado de captura
    Private _captureDeviceIndex As Integer
    Private _captureBuffer As CaptureBuffer              'Buffer para capturar
    ''' <summary>
    ''' Form controls belong to the UI thread. Any update to the lights made from this thread has to
    ''' be marshalled with Invoke or BeginInvoke.
    ''' </summary>
    Private _captureThread As Threading.Thread           'Hilo de proceso
    '
    Private _peakLevel As Integer
    Private _levelDecayRate As Integer
    ''' <summary>
    ''' Shared, so one mutex is held for the whole process rather than for each form instance.
    ''' </summary>
    Private Shared _instanceMutex As Mutex                               'Evita ejecucion multiple
    Private _executablePath As String
    Private _effectFileName As String
    '
    Private _bytesCaptured As ULong
    Private _speedValue As Integer
    Private _levelLeft As Integer
    Private _levelRight As Integer
    Private _pauseStep As Integer
    Private _timeStep As Integer
    Private _manualStep As Integer
    Private _effectIndex As Integer
    Private _autoEffectMode As Integer
    Private _currentEffect As Integer
    Private _lastTick As DateTime
    Private _tickCount As Integer
    Private _trayIcon As DinamicIcon
    Private _levelBuffer As Byte()
    Private _deviceId As Short
    Private _frameBuffer As Byte()
    Private _isPaused As Boolean
    Private _isManual As Boolean
    Private _channel As Integer
    Private _deviceHandle As Integer
    Private _effectCode As Short
    Private _lastSecond As Integer
    Private _pauseTicks As Integer
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form release its handle even if disposing the designer
        ' components throws. _components stays Nothing when the designer added no components,
        ' hence the check.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
