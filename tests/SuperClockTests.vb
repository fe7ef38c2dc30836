Imports System.Globalization
Imports System.IO
Imports ClassLibrary11

Public Class SuperClockTests

    ' Under Mono the code's Windows path is this file in the working directory.
    Private Const Db As String = "C:\SuperClock\db.txt"

    ''' <summary>
    ''' A near-white test for the face, which a hand should not match.
    ''' </summary>
    Private Shared Function Putih(ByVal warna As Color) As Boolean
        Return warna.R > 200 AndAlso warna.G > 200 AndAlso warna.B > 200
    End Function

    <Fact>
    Public Sub AnalogClockDrawsFaceHandsAndPivotEachSecondAtEachSize()
        ' Each size comes with its expected side in pixels, and the probing radii below are scaled
        ' by side / 376.
        For Each ukuran In {(SuperClock.UkuranJam.Large, 376), (SuperClock.UkuranJam.Medium, 282), (SuperClock.UkuranJam.Small, 188)}
            Using form = Tampilkan("Analog", ukuran.Item1.ToString)
                Dim clock = Jam(form)
                Dim skala = ukuran.Item2 / 376
                Dim t As DateTime
                ' The second hand, drawn last and dark red, points at the second of the last tick.
                PompaSampai(Function()
                                t = Now
                                ' Probes 150 pixels out along the second hand's angle; the wait
                                ' also covers the tick that applies the new size.
                                Dim detik = Titik(clock, t.Second * 6, 150 * skala)
                                Return clock.Width = ukuran.Item2 AndAlso detik.R > 100 AndAlso detik.G < 60
                            End Function)
                Assert.Equal(New Size(ukuran.Item2, ukuran.Item2), clock.Size)
                ' 180 pixels out is beyond every probed hand radius, so the face shows there.
                Assert.True(Putih(Titik(clock, 45, 180 * skala)), "face")
                ' The minute and hour hands are probed at their own angles for the same moment t,
                ' at 120 and 80 pixels.
                Assert.False(Putih(Titik(clock, (t.Minute * 60 + t.Second) * 0.1, 120 * skala)), "minute hand")
                Assert.False(Putih(Titik(clock, t.Hour * 30 + t.Minute * 0.5, 80 * skala)), "hour hand")
                ' The centre pixel belongs to the pivot, which is drawn last.
                Assert.Equal(Color.Black.ToArgb, Titik(clock, 0, 0).ToArgb)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub WithoutTheDataFolderTheClockIsCreatedAndRunsPastTheMinute()
        Dim asal = Directory.GetCurrentDirectory()
        ' A fresh, empty folder becomes the working directory, so neither the images nor db.txt
        ' are found.
        Dim kosong = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Directory.SetCurrentDirectory(kosong)
        Try
            Using form = Tampilkan("Analog")
                Dim clock = Jam(form)
                Dim menit = Now.AddMinutes(1)
                ' The ticks after second 0 look for the event list that is not there.
                PompaSampai(Function() Now > New DateTime(menit.Year, menit.Month, menit.Day, menit.Hour, menit.Minute, 2), 65000)
                ' The face is still drawn after that tick.
                Assert.True(Putih(Titik(clock, 45, 180)), "face")
            End Using
        Finally
            Directory.SetCurrentDirectory(asal)
            Directory.Delete(kosong, True)
        End Try
    End Sub

    <Fact>
    Public Sub DigitalTypeTakesThePlaceOfTheAnalogClockAtItsSize()
        Using form = Tampilkan("Analog", "Small")
            Dim clock = Jam(form)
            clock.Clock_Type = SuperClock.JenisJam.Digital
            ' Switching type removes the analog control rather than hiding it.
            Assert.Null(clock.Controls("Clock1"))
            ' The small size code 3 is passed on to the digital clock.
            Assert.Equal(3, Digital(form).Ukuran)
            ' The control's size changes only on the next tick, hence the wait.
            PompaSampai(Function() clock.Size = New Size(156, 106))

            clock.Clock_Type = SuperClock.JenisJam.Analog
            Assert.Null(clock.Controls("DigitalClock1"))
            PompaSampai(Function() clock.Size = New Size(188, 188))
        End Using
    End Sub

    <Fact>
    Public Sub CustomImagesGetMediumAndSmallCopiesAndAreDrawn()
        Using form = Tampilkan("Analog")
            Dim clock = Jam(form)
            clock.Second_Hand_Image = Warna(183, 26, Color.Blue)
            clock.Minute_Hand_Image = Warna(163, 26, Color.Green)
            clock.Hour_Hand_Image = Warna(123, 26, Color.Orange)
            clock.Analog_Clock_Image = Warna(376, 376, Color.Yellow)
            clock.Pivot_Image = Warna(36, 36, Color.Purple)
            ' Half and three-quarter copies of each single-colour image, checked for size and for
            ' colour at their middle.
            For Each salinan In {(clock.MediumSecondP, New Size(137, 20), Color.Blue), (clock.SmallSecondP, New Size(92, 13), Color.Blue),
                                 (clock.MediumMinuteP, New Size(122, 20), Color.Green), (clock.SmallMinuteP, New Size(82, 13), Color.Green),
                                 (clock.MediumHourP, New Size(92, 20), Color.Orange), (clock.SmallHourP, New Size(62, 13), Color.Orange),
                                 (clock.MediumBgImageP, New Size(282, 282), Color.Yellow), (clock.SmallBgImageP, New Size(188, 188), Color.Yellow),
                                 (clock.MediumCenterP, New Size(27, 27), Color.Purple), (clock.SmallCenterP, New Size(18, 18), Color.Purple)}
                Assert.Equal(salinan.Item2, salinan.Item1.Size)
                Assert.Equal(salinan.Item3.ToArgb, salinan.Item1.GetPixel(salinan.Item2.Width \ 2, salinan.Item2.Height \ 2).ToArgb)
            Next

            clock.Clock_Size = SuperClock.UkuranJam.Small
            ' At the small size, the blue second hand shows 75 pixels out along the current
            ' second's angle.
            PompaSampai(Function() clock.Width = 188 AndAlso Titik(clock, Now.Second * 6, 75).ToArgb = Color.Blue.ToArgb)
            ' The yellow face shows at 90 pixels, half the large-size radius.
            Assert.Equal(Color.Yellow.ToArgb, Titik(clock, 45, 90).ToArgb)
            Assert.Equal(Color.Purple.ToArgb, Titik(clock, 0, 0).ToArgb)

            Dim latar = Warna(207, 120, Color.Gray)
            ' Set before switching to digital; the setter itself passes the image to
            ' DigitalClock1.
            clock.Digital_Clock_Image = latar
            clock.Clock_Type = SuperClock.JenisJam.Digital
            Assert.Same(latar, Digital(form).BackgroundImage)
        End Using
    End Sub

    <Fact>
    Public Sub GetTimeAndGetDateGiveTheTimeAndDateNow()
        Using form = Tampilkan()
            Dim sebelum = Now
            Dim waktu = Jam(form).getTime()
            Dim tanggal = Jam(form).getDate()
            Dim sesudah = Now
            ' The expected strings are unpadded, like the ones getTime and getDate build.
            Assert.Contains(waktu, {sebelum, sesudah}.Select(Function(t) t.Hour & ":" & t.Minute & ":" & t.Second))
            Assert.Contains(tanggal, {sebelum, sesudah}.Select(Function(t) t.Day & "/" & t.Month & "/" & t.Year))
        End Using
    End Sub

    ''' <summary>
    ''' The event that setEvent stores for the time t.
    ''' </summary>
    Private Shared Function Acara(ByVal t As DateTime, ByVal tipe As Integer, ByVal lokasiFile As String, ByVal isi As String) As String
        ' The stored form: a padded date and HH:mm, then the type, file and text.
        Return t.ToString("dd/MM/yyyy;HH:mm", CultureInfo.InvariantCulture) & ";" & tipe & ";" & lokasiFile & ";" & isi
    End Function

    Private Shared Sub Simpan(ByVal clock As SuperClock, ByVal t As DateTime, ByVal tipe As Integer, ByVal lokasiFile As String, ByVal isi As String)
        ' Passes an unpadded d/M/yyyy date so that setEvent's padding is exercised; the time is
        ' already padded.
        clock.setEvent(t.ToString("d/M/yyyy", CultureInfo.InvariantCulture), t.ToString("HH:mm", CultureInfo.InvariantCulture), tipe, isi, lokasiFile)
    End Sub

    ''' <summary>
    ''' The shutdown commands that the stand-in logged, in order of their text.
    ''' </summary>
    Private Shared Function Perintah() As String()
        ' Sorting gives a fixed order whatever order the commands ran in, so shutdown -a comes
        ' first.
        If Not File.Exists("host.log") Then Return {}
        Return File.ReadAllLines("host.log").Where(Function(l) l.StartsWith("shutdown")).OrderBy(Function(l) l).ToArray
    End Function

    <Fact>
    Public Sub SetEventPadsAndAppendsGetEventListsClearEventRemoves()
        ' Starts from an empty db.txt, so the listed events are only the ones added here.
        File.WriteAllText(Db, "")
        Using form = Tampilkan()
            Dim clock = Jam(form)
            ' Dates in 2099 are in the future, so cleanPastEvent keeps them and they never fire.
            Dim pertama = New DateTime(2099, 3, 5, 9, 5, 0), kedua = New DateTime(2099, 12, 15, 10, 30, 0), ketiga = New DateTime(2099, 12, 31, 23, 59, 0)
            Simpan(clock, pertama, 3, "", "satu")
            Simpan(clock, kedua, 4, "/tmp/dua.txt", "dua")
            ' Records come back in the order they were added, in the stored form.
            Assert.Equal({Acara(pertama, 3, "", "satu"), Acara(kedua, 4, "/tmp/dua.txt", "dua")}, clock.getEvent())

            ' Removing position 0 moves the second record to the front before the third is
            ' appended.
            clock.clearEvent(0)
            Simpan(clock, ketiga, 3, "", "tiga")
            Assert.Equal({Acara(kedua, 4, "/tmp/dua.txt", "dua"), Acara(ketiga, 3, "", "tiga")}, clock.getEvent())
        End Using
    End Sub

    <Fact>
    Public Sub EventsFireAtTheirMinuteAndPassedOnesAreRemoved()
        File.WriteAllText(Db, "")
        File.Delete("host.log")
        File.Delete("dibuka.txt")
        File.WriteAllText("buka.sh", "#!/bin/sh" & vbLf & "echo dibuka > dibuka.txt" & vbLf)
        Process.Start("chmod", "+x buka.sh").WaitForExit()
        ' Keeps clear of the end of a minute, so the events for the next minute are stored before
        ' that minute's second-0 tick.
        If Now.Second > 55 Then Threading.Thread.Sleep(5000)
        ' One event is an hour ahead and one an hour back. Two are at the next minute: type 4
        ' opens buka.sh and shows buka, and type 1 starts a shutdown.
        Dim nanti = Now.AddHours(1), lewat = Now.AddHours(-1), berikut = Now.AddMinutes(1)
        Dim pesan As New List(Of String)
        Using form = Tampilkan(), penjawab = JawabPesan(pesan)
            Dim clock = Jam(form)
            Simpan(clock, nanti, 3, "", "nanti")
            Simpan(clock, lewat, 3, "", "lewat")
            Simpan(clock, berikut, 4, Path.GetFullPath("buka.sh"), "buka")
            Simpan(clock, berikut, 1, "", "mati")

            ' The script writes dibuka.txt when it runs. The two messages are the type 4 event's
            ' text and the question the shutdown event asks.
            PompaSampai(Function() pesan.Count = 2 AndAlso File.Exists("dibuka.txt"), 70000)
            ' The shutdown event asks whether to cancel; the answer Yes runs abort.
            Assert.Equal({"buka", "Mau dibatalkan?"}, pesan)
            PompaSampai(Function() Perintah().Length = 2)
            ' The list is sorted, so the cancel is listed first although it ran second.
            Assert.Equal({"shutdown -a", "shutdown -s -t 60"}, Perintah())
            ' Only the future event is left: cleanPastEvent removed the passed one and the two
            ' fired at this minute.
            Assert.Equal({Acara(nanti, 3, "", "nanti")}, clock.getEvent())
        End Using
    End Sub

    <Fact>
    Public Sub ShutdownRestartAndAbortRunTheShutdownCommand()
        File.Delete("host.log")
        Using form = Tampilkan()
            Jam(form).shutdown()
            Jam(form).restart()
            Jam(form).abort()
            PompaSampai(Function() Perintah().Length = 3)
            ' The list is in sorted order, not in the order of the calls.
            Assert.Equal({"shutdown -a", "shutdown -r -t 60", "shutdown -s -t 60"}, Perintah())
        End Using
    End Sub

End Class
