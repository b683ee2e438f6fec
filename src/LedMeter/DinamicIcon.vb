' Draws a 16x16 tray icon from sixteen colors and two flags, and assigns it to MyNotifyIcon, which
' callers must set first. Each half gets a two-row frame, green when its flag is set and red
' otherwise, enclosing eight bars that are two pixels wide.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices ' Needed for 'DllImport'
Imports System.Windows.Forms


Namespace LedMeter
Public Class DinamicIcon

    Dim ColorTemp As Color
    Dim g As Graphics
    Dim ColorGr As Color
    Dim br As SolidBrush
    Dim rtf As RectangleF

    Dim hIcon As IntPtr
    Dim Ico As Icon
    ''' <summary>
    ''' When this is Nothing, the icon assignment throws NullReferenceException, which the catch
    ''' swallows, so the frame is silently dropped.
    ''' </summary>
    Public MyNotifyIcon As NotifyIcon

    <DllImport("user32.dll", EntryPoint:="DestroyIcon", CharSet:=CharSet.Auto)> _
    Private Shared Function DestroyIcon(ByVal handle As IntPtr) As Boolean
    End Function


    Private Shared imgFinal As Bitmap = New Bitmap(16, 16)
    Private x, y As Integer
    Sub DinamicIconDraw(ByVal matrix_rgb() As Color, ByVal UsbOnL As Boolean, ByVal UsbOnR As Boolean)
        Try

            ' A fresh bitmap starts transparent, so rows 1, 6, 9 and 14 stay empty between frames
            ' and bars. The previous frame's bitmap is released first.
            imgFinal.Dispose()
            imgFinal = New Bitmap(16, 16)

            ' The left flag colors rows 0 and 7, framing the top half.
            If UsbOnL = True Then
                ColorTemp = Color.FromArgb(255, 0, 255, 0)
            Else
                ColorTemp = Color.FromArgb(255, 255, 0, 0)
            End If

            For x As Integer = 0 To 15
                imgFinal.SetPixel(x, 0, ColorTemp)
                imgFinal.SetPixel(x, 7, ColorTemp)
            Next

            ' The right flag colors rows 8 and 15, framing the bottom half.
            If UsbOnR = True Then
                ColorTemp = Color.FromArgb(255, 0, 255, 0)
            Else
                ColorTemp = Color.FromArgb(255, 255, 0, 0)
            End If

            For x As Integer = 0 To 15
                imgFinal.SetPixel(x, 8, ColorTemp)
                imgFinal.SetPixel(x, 15, ColorTemp)
            Next

            ' matrix_rgb needs at least 16 entries. Indexes 0 to 7 fill rows 2 to 5, and 8 to 15
            ' fill rows 10 to 13. For example, index 9 paints columns 2 and 3 of rows 10 to 13.
            For x As Integer = 0 To 15

                ColorTemp = matrix_rgb(x)
                ' Fully transparent entries are drawn opaque black.
                If ColorTemp.A = 0 Then ColorTemp = Color.FromArgb(255, 0, 0, 0)

                If x < 8 Then

                    For y As Integer = 2 To 5
                        imgFinal.SetPixel(x * 2, y, ColorTemp)
                        imgFinal.SetPixel(x * 2 + 1, y, ColorTemp)
                    Next
                Else

                    For y As Integer = 10 To 13
                        imgFinal.SetPixel(x * 2 - 16, y, ColorTemp)
                        imgFinal.SetPixel(x * 2 + 1 - 16, y, ColorTemp)
                    Next

                End If

            Next
            ' GetHicon creates a native handle that Icon.FromHandle does not own, so DestroyIcon
            ' releases it after assignment.
            hIcon = imgFinal.GetHicon
            Ico = Icon.FromHandle(hIcon)
            MyNotifyIcon.Icon = Ico
            DestroyIcon(Ico.Handle)


        Catch exp As SystemException

        End Try
    End Sub

End Class
End Namespace
