''' <summary>
''' Starts with one sound file and checks the result: a visible window titled VU-Meter, twelve
''' effect rows, that file as the only sound card, and a visible tray icon that has an icon.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheVuMeterWindowWithEffectsSoundCardsAndTrayIcon()
        Using program As New Program()
            program.AddSound("card", 0, 0)
            Dim form = program.Start()
            Assert.Equal("VU-Meter", form.Text)
            Assert.True(form.Visible)
            Assert.Equal(12, form.dgEffectos.Rows.Count)
            Assert.Equal({"card.wav"}, form.cbSoundcard.Items.Cast(Of String)().ToArray())
            Assert.True(form.NotifyIcon.Visible)
            Assert.NotNull(form.NotifyIcon.Icon)
        End Using
    End Sub

End Class
