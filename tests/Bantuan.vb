' The windows that the tests open share one message loop: run one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Steps the tests share: the example's host form, shown, and its messages pumped so that the
''' clocks' timers tick.
''' </summary>
Module Bantuan

    Function Tampilkan(ByVal ParamArray args As String()) As Form
        Dim form As Form = Example.Program.BuatForm(args)
        form.Show()
        Return form
    End Function

    Function Jam(ByVal form As Form) As ClassLibrary11.SuperClock
        Return CType(form.Controls(0), ClassLibrary11.SuperClock)
    End Function

    Function Digital(ByVal form As Form) As DigitalClock.DigitalClock
        Return CType(Jam(form).Controls("DigitalClock1"), DigitalClock.DigitalClock)
    End Function

    ''' <summary>
    ''' Pumps messages until selesai gives True; fails after batas milliseconds.
    ''' </summary>
    Sub PompaSampai(ByVal selesai As Func(Of Boolean), Optional ByVal batas As Integer = 3000)
        Dim waktu = System.Diagnostics.Stopwatch.StartNew()
        Do Until selesai()
            Assert.True(waktu.ElapsedMilliseconds < batas, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Sub Pompa(ByVal ms As Integer)
        Dim waktu = System.Diagnostics.Stopwatch.StartNew()
        PompaSampai(Function() waktu.ElapsedMilliseconds >= ms, ms + 1000)
    End Sub

    Function Warna(ByVal lebar As Integer, ByVal tinggi As Integer, ByVal isi As Color) As Bitmap
        Dim gambar As New Bitmap(lebar, tinggi, Imaging.PixelFormat.Format24bppRgb)
        Using g = Graphics.FromImage(gambar)
            g.Clear(isi)
        End Using
        Return gambar
    End Function

    ''' <summary>
    ''' The colour that the analog clock drew at r pixels from its centre, along a hand turned
    ''' sudut degrees clockwise from twelve o'clock; Color.Empty before the first tick.
    ''' </summary>
    Function Titik(ByVal clock As ClassLibrary11.SuperClock, ByVal sudut As Double, ByVal r As Double) As Color
        Dim pusat = clock.Width / 2
        Dim rad = (sudut - 90) * Math.PI / 180
        Dim gambar = CType(CType(clock.Controls("Clock1"), PictureBox).Image, Bitmap)
        If gambar Is Nothing Then Return Color.Empty
        Return gambar.GetPixel(CInt(pusat + r * Math.Cos(rad)), CInt(pusat + r * Math.Sin(rad)))
    End Function

    ''' <summary>
    ''' Answers Yes to each message box that opens while messages are pumped, and adds its text
    ''' to pesan. The text is read from Mono's own message box form.
    ''' </summary>
    Function JawabPesan(ByVal pesan As List(Of String)) As Timer
        Dim penjawab As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler penjawab.Tick, Sub()
                                      For Each kotak In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                          pesan.Add(CStr(kotak.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(kotak)))
                                          kotak.DialogResult = DialogResult.Yes
                                      Next
                                  End Sub
        Return penjawab
    End Function

End Module
