''' <summary>
''' Drives the digital clock inside the example host form. It checks that the hour, minute and
''' second labels follow the wall clock, and that each size preset sets the fonts, the stopwatch's
''' place and the clock's size. It also checks that the embedded stopwatch starts, stops, goes on
''' from where it stopped and resets.
''' </summary>
Public Class DigitalClockTests

    <Fact>
    Public Sub ShowsTheTimeAsHHMMSSEverySecond()
        Using form = Tampilkan("Digital")
            Dim digital = Bantuan.Digital(form)
            Dim tampil = Function() digital.Controls("lblJam").Text & ":" & digital.Controls("lblMenit").Text & ":" & digital.Controls("lblDetik").Text
            Dim dilihat As New List(Of String) From {tampil()}
            PompaSampai(Function()
                            ' The time is read before and after the messages are pumped, because a
                            ' tick inside DoEvents may land on either side of a second boundary,
                            ' so either reading is accepted.
                            Dim sebelum = Now.ToString("HH:mm:ss")
                            Application.DoEvents()
                            Dim sesudah = Now.ToString("HH:mm:ss")
                            If dilihat.Last <> tampil() Then
                                Assert.Contains(tampil(), {sebelum, sesudah})
                                dilihat.Add(tampil())
                            End If
                            ' Four distinct displays means the labels changed three times, once a
                            ' second.
                            Return dilihat.Count = 4
                        End Function)
        End Using
    End Sub

    <Fact>
    Public Sub UkuranPresetsSetFontsPlacesAndSize()
        Using form = Tampilkan("Digital")
            Dim digital = Bantuan.Digital(form)
            ' Each preset holds the size enum, the size code it becomes, the hour label's font
            ' size, the stopwatch location, then panjang and lebar.
            Dim presets = {(ClassLibrary11.SuperClock.UkuranJam.Large, 1, 39.75F, New Point(61, 81), 282, 163),
                           (ClassLibrary11.SuperClock.UkuranJam.Medium, 2, 27.75F, New Point(25, 51), 207, 120),
                           (ClassLibrary11.SuperClock.UkuranJam.Small, 3, 18.0F, New Point(3, 39), 156, 106)}
            For Each preset In presets
                Jam(form).Clock_Size = preset.Item1
                Assert.Equal(preset.Item2, digital.Ukuran)
                Assert.Equal(preset.Item3, digital.Controls("lblJam").Font.Size)
                Assert.Equal(preset.Item4, digital.Controls("StopWatch1").Location)
                Assert.Equal((preset.Item5, preset.Item6), (digital.panjang, digital.lebar))
            Next

            ' Another value is stored and changes nothing.
            digital.Ukuran = 7
            Assert.Equal(7, digital.Ukuran)
            Assert.Equal(18.0F, digital.Controls("lblJam").Font.Size)
            Assert.Equal((156, 106), (digital.panjang, digital.lebar))
        End Using
    End Sub

    <Fact>
    Public Sub StopWatchStartsStopsGoesOnAndResets()
        Using form = Tampilkan("Digital")
            Dim stopwatch = Bantuan.Digital(form).Controls("StopWatch1")
            Dim layar = stopwatch.Controls("lblWaktu")
            Dim mulai = CType(stopwatch.Controls("btnMulai"), Button)
            mulai.PerformClick()
            ' Waits for at least half a second on the display, so that stopping keeps a time above
            ' zero.
            PompaSampai(Function() TimeSpan.Parse(layar.Text) >= TimeSpan.FromSeconds(0.5))

            mulai.PerformClick()
            Dim berhenti = layar.Text
            ' 300 ms with no change shows that the display is not updated while stopped.
            Pompa(300)
            Assert.Equal(berhenti, layar.Text)

            mulai.PerformClick()
            Assert.True(TimeSpan.Parse(layar.Text) >= TimeSpan.Parse(berhenti), "goes on from the time it stopped at")
            PompaSampai(Function() TimeSpan.Parse(layar.Text) > TimeSpan.Parse(berhenti))

            CType(stopwatch.Controls("btnReset"), Button).PerformClick()
            Assert.Equal("00:00:00.0", layar.Text)
        End Using
    End Sub

End Class
