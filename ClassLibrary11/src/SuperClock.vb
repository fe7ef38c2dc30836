Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

<ToolboxBitmap("C:\SuperClock\clock_icon\clock.png")> _
Partial Public Class SuperClock

    '----------------deklarasi-------------------
    Private path As String = "C:\SuperClock"

    ''' <summary>
    ''' These are the five images the analog drawing uses now. UkuranAnalog points them at the
    ''' Large, Medium or Small set below, and the image properties replace them directly.
    ''' </summary>
    Public MinuteP, SecondP, HourP, CenterP, BgImageP As Bitmap
    ''' <summary>
    ''' Field initializers run in declaration order before the constructor body, so path is already
    ''' set when these loadImage calls run. A missing file gives a blank 376 by 376 bitmap instead
    ''' of an exception.
    ''' </summary>
    Public LargeSecondP As Bitmap = loadImage(path & "\large1.bmp")
    Public LargeMinuteP As Bitmap = loadImage(path & "\large2.bmp")
    Public LargeHourP As Bitmap = loadImage(path & "\large3.bmp")
    Public LargeBgImageP As Bitmap = loadImage(path & "\large4.bmp")
    Public LargeCenterP As Bitmap = loadImage(path & "\large5.bmp")
    Public MediumSecondP As Bitmap = loadImage(path & "\medium1.bmp")
    Public MediumMinuteP As Bitmap = loadImage(path & "\medium2.bmp")
    Public MediumHourP As Bitmap = loadImage(path & "\medium3.bmp")
    Public MediumBgImageP As Bitmap = loadImage(path & "\medium4.bmp")
    Public MediumCenterP As Bitmap = loadImage(path & "\medium5.bmp")
    Public SmallSecondP As Bitmap = loadImage(path & "\small1.bmp")
    Public SmallMinuteP As Bitmap = loadImage(path & "\small2.bmp")
    Public SmallHourP As Bitmap = loadImage(path & "\small3.bmp")
    Public SmallBgImageP As Bitmap = loadImage(path & "\small4.bmp")
    Public SmallCenterP As Bitmap = loadImage(path & "\small5.bmp")
    Public BgImageDigital As Bitmap
    ''' <summary>
    ''' Every tick draws the whole analog clock into this one 376-pixel canvas through Graph. The
    ''' smaller sizes use only its top-left part.
    ''' </summary>
    Private TMPIMG As New Bitmap(376, 376)
    Private Graph As Graphics = Graphics.FromImage(TMPIMG)

    ''' <summary>
    ''' These values run from 0 to 2, while the size codes kept in ukuran run from 1 to 3;
    ''' Clock_Size translates between them.
    ''' </summary>
    Public Enum UkuranJam
        Large = 0
        Medium = 1
        Small = 2
    End Enum
    Public Enum JenisJam
        Analog = 0
        Digital = 1
    End Enum
    ''' <summary>
    ''' Size code read by Timer1_Tick, UkuranAnalog and DigitalClock1.Ukuran: 1 is large, 2 is
    ''' medium and 3 is small.
    ''' </summary>
    Private Property ukuran As Integer
    Private Property jnsjam As JenisJam
    Private Property sizeJam As UkuranJam


    '---------------------end deklarasi-------------------------------------------
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so the size code and the components exist
        ' before the control joins the container.
        MyClass.New()
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent, so the large size is already in place when the
        ' components are built.
        ukuran = 1
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each tick does two jobs. During second 0 it fires the current minute's events from db.txt
    ''' and then removes the passed ones. On every tick it redraws the analog clock and sets this
    ''' control's size for the current type.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' tipe is declared outside the record loop, so it keeps the last type read until a later
        ' record's third field replaces it.
        Dim tipe As Integer
        ' Only ticks during second 0 look at the events, since a record names a minute.
        ' cleanPastEvent then removes the records just fired, so further ticks in that second find
        ' nothing left to fire.
        If Now.Second = 0 AndAlso File.Exists(path & "\db.txt") Then
            Dim stepp As Integer = 1

            ' Each record is date;time;type;file;text as setEvent writes it, for example
            ' 05/03/2099;09:05;3;;satu.
            Using parser As New FileIO.TextFieldParser(path & "\db.txt")
                parser.TextFieldType = FileIO.FieldType.Delimited
                parser.SetDelimiters(";")
                While Not parser.EndOfData
                    Try
                        Dim fields() As String = parser.ReadFields()
                        ' stepp is the stage reached in the current record: 1 wants today's date,
                        ' 2 the current time, 3 reads the type, 4 the file and 5 the text.
                        stepp = 1
                        For Each field As String In fields
                            ' Stages are tested from 5 down to 1, so a field that moves stepp
                            ' forward is not also handled by the next stage in the same pass.
                            ' Trace the example at 09:05 on that day: the date takes stepp to 2
                            ' and the time to 3. The third field becomes tipe 3 with stepp 4, the
                            ' empty file field only advances stepp to 5, and satu is then shown.
                            If stepp = 5 Then
                                ' Types 1 and 2 start a shutdown or a restart with a 60-second
                                ' delay and then ask a question; answering Yes runs abort, which
                                ' cancels it. The box is modal, so the tick waits for the answer.
                                If tipe = 1 Then
                                    shutdown()
                                    If MessageBox.Show("Mau dibatalkan?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        abort()
                                    End If
                                ElseIf tipe = 2 Then
                                    restart()
                                    If MessageBox.Show("Mau dibatalkan?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        abort()
                                    End If
                                ElseIf tipe = 3 Or tipe = 4 Then
                                    MessageBox.Show(field)
                                End If
                            End If
                            ' Type 4 first opens the record's file through the shell. If that
                            ' fails to start, the failure is reported and the text is still shown
                            ' at stage 5.
                            If stepp = 4 Then
                                If tipe = 4 Then
                                    Try
                                        Process.Start(field)
                                    Catch ex As System.Exception
                                        MsgBox(field & ": " & ex.Message)
                                    End Try
                                End If
                                stepp = stepp + 1
                            End If
                            If stepp = 3 Then
                                ' Convert.ToInt32 throws on a type field that is not a whole
                                ' number.
                                tipe = Convert.ToInt32(field)
                                stepp = stepp + 1
                            End If
                            ' If the date or the time does not match, stepp stays where it is, and
                            ' each later field is compared against that same stage, so nothing
                            ' more happens for the record.
                            If stepp = 2 Then
                                If field = Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00") Then
                                    stepp = stepp + 1

                                End If
                            End If
                            If stepp = 1 Then
                                ' Day and month are padded to two digits to match the dd/MM/yyyy
                                ' form that setEvent stores, so 5 March 2099 gives 05/03/2099.
                                Dim tglnow As String = Now.Day.ToString 'tanggal
                                Dim blnnow As String = Now.Month.ToString 'bulan
                                If tglnow.Length = 1 Then
                                    tglnow = "0" & tglnow
                                End If
                                If blnnow.Length = 1 Then
                                    blnnow = "0" & blnnow
                                End If
                                If field = tglnow & "/" & blnnow & "/" & Now.Year.ToString Then
                                    stepp = stepp + 1
                                End If
                            End If
                        Next
                    Catch ex As _
                            FileIO.MalformedLineException
                        ' ReadFields raises MalformedLineException for a record it cannot parse.
                        ' The line is reported and the loop goes on with the next record.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using
            ' Runs after the parser has closed db.txt, since cleanPastEvent reopens the file and
            ' rewrites it.
            cleanPastEvent()
        End If

        Dim dt As DateTime = Now
        ' The defaults are for the large size: 188 is the centre of the 376-pixel face, and -13
        ' and -18 are the offsets at which the hands and the pivot are drawn.
        Dim jrx As Integer = 188
        Dim jry As Integer = 188
        Dim jj As Integer = -13
        Dim jj2 As Integer = -18
        Dim ImgSizeX As Integer = 376
        Dim ImgSizeY As Integer = 376

        ' Division gives a Double, which the implicit conversion to Integer rounds half to even.
        ' Medium gives 282, centre 141, offsets -10 (from -9.75) and -14 (from -13.5). Small gives
        ' 188, 94, -6 (from -6.5) and -9.
        If ukuran = 2 Then
            ImgSizeX = ImgSizeX * 3 / 4
            ImgSizeY = ImgSizeY * 3 / 4

            jrx = jrx * 3 / 4
            jry = jry * 3 / 4

            jj = jj * 3 / 4
            jj2 = jj2 * 3 / 4
        ElseIf ukuran = 3 Then
            ImgSizeX = ImgSizeX / 2
            ImgSizeY = ImgSizeY / 2

            jrx = jrx / 2
            jry = jry / 2

            jj = jj / 2
            jj2 = jj2 / 2
        End If

        ' Only the control's own size depends on the type; the analog image below is redrawn on
        ' every tick either way.
        If jnsjam = JenisJam.Analog Then
            Me.Size = New Size(ImgSizeX, ImgSizeY)
        ElseIf jnsjam = JenisJam.Digital Then
            ' The digital size is taken from DigitalClock1.panjang and lebar, which follow its
            ' Ukuran.
            DigitalClock1.Size = New Size(DigitalClock1.panjang, DigitalClock1.lebar)
            Me.Size = New Size(DigitalClock1.panjang, DigitalClock1.lebar)
        End If
        ' The face drawn is AnalogClock1.BackgroundImage scaled to the current size, and it covers
        ' the previous tick's hands.
        Graph.DrawImage(AnalogClock1.BackgroundImage, 0, 0, ImgSizeX, ImgSizeY)
        'Untuk Jam
        Graph.TranslateTransform(jrx, jry)
        ' RotateTransform counts degrees clockwise from the positive x axis, so -90 puts zero at
        ' twelve o'clock. The hour hand turns 30 degrees an hour plus half a degree a minute: at
        ' 15:30 that is 450 + 15 = 465, which is 105 degrees past twelve.
        Graph.RotateTransform(-90 + (dt.Hour * 30 + dt.Minute * 0.5))
        ' The hand image lies along the rotated x axis from the centre, with its top-left corner
        ' at (jj, jj). A 26-pixel-high hand drawn at -13 therefore straddles the axis.
        Graph.DrawImage(HourP, jj, jj)
        ' Resetting after each piece makes the next translation start from the canvas origin again
        ' instead of from the rotated frame.
        Graph.ResetTransform()

        'Untuk Menit
        Graph.TranslateTransform(jrx, jry)
        ' (Minute*60+Second)*0.1 gives 6 degrees a minute and moves a tenth of a degree each
        ' second: 30 minutes 0 seconds gives 180.
        Graph.RotateTransform(-90 + (dt.Minute * 60 + dt.Second) * 0.1)
        Graph.DrawImage(MinuteP, jj, jj)
        Graph.ResetTransform()

        'Untuk Detik
        Graph.TranslateTransform(jrx, jry)
        ' 6 degrees a second, so the second hand jumps once a second.
        Graph.RotateTransform(-90 + (dt.Second * 6))
        Graph.DrawImage(SecondP, jj, jj)
        Graph.ResetTransform()

        ' The pivot is drawn last and unrotated, centred on the hands: a 36-pixel pivot drawn at
        ' -18 sits on the centre.
        Graph.TranslateTransform(jrx, jry)

        'Menempel 
        Graph.DrawImage(CenterP, jj2, jj2)
        Graph.ResetTransform()

        Me.BackgroundImage = Nothing

        AnalogClock1.Image = TMPIMG
    End Sub


    ''' <summary>
    ''' The image in lokasiFile, or a blank one of the clock's full size where the file is missing.
    ''' </summary>
    Private Function loadImage(ByVal lokasiFile As String) As Bitmap
        ' The blank fallback lets the control be created and drawn when the data folder is absent.
        If File.Exists(lokasiFile) Then
            Return New Bitmap(lokasiFile)
        End If
        Return New Bitmap(376, 376)
    End Function

    ''' <summary>
    ''' Points the current images at the set for size code 1, 2 or 3; any other value leaves them as
    ''' they are.
    ''' </summary>
    Public Sub UkuranAnalog(ByVal Value As Integer)
        If Value = 1 Then
            BgImageP = LargeBgImageP
            CenterP = LargeCenterP
            HourP = LargeHourP
            MinuteP = LargeMinuteP
            SecondP = LargeSecondP
        ElseIf Value = 2 Then
            BgImageP = MediumBgImageP
            CenterP = MediumCenterP
            HourP = MediumHourP
            MinuteP = MediumMinuteP
            SecondP = MediumSecondP
        ElseIf Value = 3 Then
            BgImageP = SmallBgImageP
            CenterP = SmallCenterP
            HourP = SmallHourP
            MinuteP = SmallMinuteP
            SecondP = SmallSecondP
        End If
    End Sub
    ''' <summary>
    ''' Setting the image also gives it to DigitalClock1 as its background at once.
    ''' </summary>
    Public Property Digital_Clock_Image As Image
        Get
            Return Me.BgImageDigital
        End Get
        Set(value As Image)
            BgImageDigital = value
            DigitalClock1.BackgroundImage = BgImageDigital
        End Set
    End Property
    ''' <summary>
    ''' Each hand, face and pivot setter replaces the current image, which the next tick draws. It
    ''' then calls the matching Img method to build medium and small copies and make the new image
    ''' the large one.
    ''' </summary>
    Public Property Second_Hand_Image As Image
        Get
            Return SecondP
        End Get
        Set(value As Image)
            SecondP = value
            ImgSecond()
        End Set
    End Property
    Public Property Minute_Hand_Image As Image
        Get
            Return MinuteP
        End Get
        Set(value As Image)
            MinuteP = value
            ImgMinute()
        End Set
    End Property
    Public Property Hour_Hand_Image As Image
        Get
            Return HourP
        End Get
        Set(value As Image)
            HourP = value
            ImgHour()
        End Set
    End Property
    Public Property Analog_Clock_Image As Image
        Get
            Return BgImageP
        End Get
        Set(value As Image)
            BgImageP = value
            ' Timer1_Tick draws AnalogClock1.BackgroundImage as the face, so this assignment is
            ' what changes the face on screen.
            AnalogClock1.BackgroundImage = BgImageP
            ImgBgImage()
        End Set
    End Property
    Public Property Pivot_Image As Image
        Get
            Return CenterP
        End Get
        Set(value As Image)
            CenterP = value
            ImgCenter()
        End Set
    End Property
    '-----------------------------------------------Enumerasi dari tipe jam---------------------------------------------
    Public Property Clock_Type() As JenisJam
        Get
            Return jnsjam
        End Get
        Set(ByVal value As JenisJam)
            jnsjam = value
            ' Only one of the two clock controls is a child at a time. Switching to analog
            ' reselects the analog images for the current size code.
            If jnsjam = JenisJam.Analog Then
                Me.Controls.Remove(DigitalClock1)
                Me.Controls.Add(AnalogClock1)
                UkuranAnalog(ukuran)
            ElseIf jnsjam = JenisJam.Digital Then
                Me.Controls.Remove(AnalogClock1)
                Me.Controls.Add(DigitalClock1)
                ' The digital clock takes the same size code, 1 to 3.
                DigitalClock1.Ukuran = ukuran
            End If

        End Set
    End Property
    '-----------------------------------------------Enumerasi dari ukuran jam---------------------------------------------
    Public Property Clock_Size() As UkuranJam
        Get
            Return sizeJam
        End Get
        Set(ByVal value As UkuranJam)
            sizeJam = value
            ' Medium, for example, becomes code 2, which selects the medium images and makes the
            ' analog clock 282 pixels square on the next tick.
            If sizeJam = UkuranJam.Small Then
                ukuran = 3
            ElseIf sizeJam = UkuranJam.Medium Then
                ukuran = 2
            ElseIf sizeJam = UkuranJam.Large Then
                ukuran = 1
            End If
            If jnsjam = JenisJam.Analog Then
                UkuranAnalog(ukuran)
            ElseIf jnsjam = JenisJam.Digital Then
                DigitalClock1.Ukuran = ukuran
            End If

        End Set
    End Property
    ''' <summary>
    ''' The copies are made at half and three-quarter size of LargeBgImageP, which the last line
    ''' replaces only afterwards, so their sizes follow the previous large image. Because CInt
    ''' rounds half to even, a large image of 183 by 26 gives copies of 92 by 13 and 137 by 20.
    ''' </summary>
    Public Sub ImgBgImage()
        Dim TMPBIG As New Bitmap(CInt(LargeBgImageP.Width / 2), CInt(LargeBgImageP.Height / 2))
        Dim X1 As Graphics = Graphics.FromImage(TMPBIG)
        X1.DrawImage(BgImageP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        SmallBgImageP = TMPBIG


        TMPBIG = New Bitmap(CInt(LargeBgImageP.Width * 3 / 4), CInt(LargeBgImageP.Height * 3 / 4))
        X1 = Graphics.FromImage(TMPBIG)
        X1.DrawImage(BgImageP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        MediumBgImageP = TMPBIG

        LargeBgImageP = BgImageP
    End Sub

    ''' <summary>
    ''' Same steps for the pivot: a 36-pixel large pivot gives copies of 18 and 27 pixels.
    ''' </summary>
    Public Sub ImgCenter()
        Dim TMPBIG As New Bitmap(CInt(LargeCenterP.Width / 2), CInt(LargeCenterP.Height / 2))
        Dim X1 As Graphics = Graphics.FromImage(TMPBIG)
        X1.DrawImage(CenterP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        SmallCenterP = TMPBIG


        TMPBIG = New Bitmap(CInt(LargeCenterP.Width * 3 / 4), CInt(LargeCenterP.Height * 3 / 4))
        X1 = Graphics.FromImage(TMPBIG)
        X1.DrawImage(CenterP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        MediumCenterP = TMPBIG

        LargeCenterP = CenterP
    End Sub
    ''' <summary>
    ''' Same steps for the hour hand.
    ''' </summary>
    Public Sub ImgHour()
        Dim TMPBIG As New Bitmap(CInt(LargeHourP.Width / 2), CInt(LargeHourP.Height / 2))
        Dim X1 As Graphics = Graphics.FromImage(TMPBIG)
        X1.DrawImage(HourP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        SmallHourP = TMPBIG


        TMPBIG = New Bitmap(CInt(LargeHourP.Width * 3 / 4), CInt(LargeHourP.Height * 3 / 4))
        X1 = Graphics.FromImage(TMPBIG)
        X1.DrawImage(HourP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        MediumHourP = TMPBIG

        LargeHourP = HourP
    End Sub

    ''' <summary>
    ''' Same steps for the minute hand.
    ''' </summary>
    Public Sub ImgMinute()
        Dim TMPBIG As New Bitmap(CInt(LargeMinuteP.Width / 2), CInt(LargeMinuteP.Height / 2))
        Dim X1 As Graphics = Graphics.FromImage(TMPBIG)
        X1.DrawImage(MinuteP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        SmallMinuteP = TMPBIG


        TMPBIG = New Bitmap(CInt(LargeMinuteP.Width * 3 / 4), CInt(LargeMinuteP.Height * 3 / 4))
        X1 = Graphics.FromImage(TMPBIG)
        X1.DrawImage(MinuteP, 0, 0, TMPBIG.Width + 1, TMPBIG.Height + 1)
        X1.Dispose()
        MediumMinuteP = TMPBIG

        LargeMinuteP = MinuteP
    End Sub
    ''' <summary>
    ''' Same steps for the second hand.
    ''' </summary>
    Public Sub ImgSecond()
        Dim TMPBIG As New Bitmap(CInt(LargeSecondP.Width / 2), CInt(LargeSecondP.Height / 2))
        Dim X1 As Graphics = Graphics.FromImage(TMPBIG)
        X1.DrawImage(SecondP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        SmallSecondP = TMPBIG


        TMPBIG = New Bitmap(CInt(LargeSecondP.Width * 3 / 4), CInt(LargeSecondP.Height * 3 / 4))
        X1 = Graphics.FromImage(TMPBIG)
        X1.DrawImage(SecondP, 0, 0, TMPBIG.Width, TMPBIG.Height)
        X1.Dispose()
        MediumSecondP = TMPBIG

        LargeSecondP = SecondP
    End Sub
    ''' <summary>
    ''' Calls the Windows shutdown command with a 60-second delay, which leaves time for abort to
    ''' cancel it.
    ''' </summary>
    Public Sub shutdown()
        Process.Start("shutdown", "-s -t 60")
    End Sub
    Public Sub restart()
        Process.Start("shutdown", "-r -t 60")
    End Sub
    ''' <summary>
    ''' Cancels a shutdown or restart that is still counting down.
    ''' </summary>
    Public Sub abort()
        Process.Start("shutdown", "-a")
    End Sub
    ''' <summary>
    ''' The parts are not padded, so 9:05:07 comes out as 9:5:7, unlike the times stored in events.
    ''' </summary>
    Public Function getTime() As String
        Dim Arrtime(4) As String
        Arrtime(0) = Now.Hour
        Arrtime(1) = ":"
        Arrtime(2) = Now.Minute
        Arrtime(3) = ":"
        Arrtime(4) = Now.Second
        Return String.Concat(Arrtime)
    End Function
    ''' <summary>
    ''' Also unpadded, for example 5/3/2099; setEvent accepts this form and pads it.
    ''' </summary>
    Public Function getDate() As String
        Dim Arrdate(4) As String
        Arrdate(0) = Now.Day
        Arrdate(1) = "/"
        Arrdate(2) = Now.Month
        Arrdate(3) = "/"
        Arrdate(4) = Now.Year
        Return String.Concat(Arrdate)
    End Function
    ''' <summary>
    ''' Appends one record, date;time;type;file;text, where lokasiFile is stored before isi, the
    ''' reverse of the parameter order. The time is stored as given, but Timer1_Tick compares it
    ''' with a padded HH:mm, so it needs two-digit hours and minutes.
    ''' </summary>
    Public Sub setEvent(ByVal tanggal As String, ByVal waktu As String, ByVal tipe As Integer, ByVal isi As String, ByVal lokasiFile As String)
        ' Pads a one-digit day and then a one-digit month: 5/3/2099 becomes 05/3/2099 and then
        ' 05/03/2099. The second step needs at least nine characters, which a four-digit year
        ' gives.
        If tanggal.Substring(1, 1) = "/" Then
            tanggal = "0" & tanggal
        End If
        If tanggal.Substring(4, 1) = "/" Then
            tanggal = tanggal.Substring(0, 3) & "0" & tanggal.Substring(3, 6)
        End If

        Dim data As New System.Text.StringBuilder
        ' A missing or unreadable db.txt throws before anything is written; the exception is
        ' dropped and no event is stored.
        Try
            'read file
            Using sr As New StreamReader(path & "\db.txt")
                data.Append(sr.ReadToEnd())
                ' The line break keeps the new record off the end of the last line. In an empty
                ' file it leaves a blank first line, which clearBlankLines removes.
                data.AppendLine()
                data.Append(tanggal & ";" & waktu & ";" & tipe & ";" & lokasiFile & ";" & isi)
            End Using
            'Write file
            Using sw As New StreamWriter(path & "\db.txt")
                sw.Write(data.ToString())
            End Using
        Catch ex As Exception
        End Try
        clearBlankLines()
    End Sub

    ''' <summary>
    ''' Returns the lines of db.txt in file order, or an empty list if the file cannot be read. A
    ''' line's index here is the position that clearEvent takes.
    ''' </summary>
    Public Function getEvent() As List(Of String)
        Dim listEvnt As New List(Of String)
        Try

            listEvnt = New List(Of String)(File.ReadAllLines(path & "\db.txt"))
        Catch ex As Exception
        End Try
        Return listEvnt


    End Function
    ''' <summary>
    ''' Removes the record at the zero-based position baris. An index out of range or an unreadable
    ''' file leaves the file as it was.
    ''' </summary>
    Public Sub clearEvent(ByVal baris As Integer)
        Try

            Dim Lines As New List(Of String)(File.ReadAllLines(path & "\db.txt"))
            Lines.RemoveAt(baris)
            File.WriteAllLines(path & "\db.txt", Lines.ToArray())
        Catch ex As Exception
        End Try
        clearBlankLines()
    End Sub
    ''' <summary>
    ''' Collects the positions of records dated before today, or dated today with an hour before
    ''' now, or with the current hour and a minute not after now. It then removes them all.
    ''' </summary>
    Private Sub cleanPastEvent()
        Dim stepp As Integer = 1
        Dim counter0 As Integer = 0
        ' counter0 counts every record read, malformed ones included.
        Dim tampung(1000) As Integer
        Dim counterTampung As Integer = 0

        Using parser As New FileIO.TextFieldParser(path & "\db.txt")
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters(";")
            While Not parser.EndOfData
                Try
                    Dim fields() As String = parser.ReadFields()
                    stepp = 1
                    For Each field As String In fields
                        ' Stage 2 is tested before stage 1, so a record whose date is today
                        ' reaches the time check only on its next field. At 09:05, a record for
                        ' 09:05 is removed and one for 09:06 is kept.
                        If stepp = 2 Then
                            If CInt(field.Substring(0, 2)) < Now.Hour Then
                                tampung(counterTampung) = counter0
                                counterTampung = counterTampung + 1
                                Exit For
                            ElseIf CInt(field.Substring(0, 2)) = Now.Hour Then
                                If field.Substring(3, 2) <= Now.Minute Then
                                    tampung(counterTampung) = counter0
                                    counterTampung = counterTampung + 1
                                    Exit For
                                Else
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If
                        End If
                        If stepp = 1 Then
                            ' The date is read by position as dd/MM/yyyy: characters 6 to 9 hold
                            ' the year, 3 and 4 the month, 0 and 1 the day. Every decision ends
                            ' the record with Exit For, except today's date, which goes on to the
                            ' time.
                            If CInt(field.Substring(6, 4)) < Now.Year Then
                                tampung(counterTampung) = counter0
                                counterTampung = counterTampung + 1
                                Exit For
                            ElseIf CInt(field.Substring(6, 4)) = Now.Year Then
                                If CInt(field.Substring(3, 2)) < Now.Month Then
                                    tampung(counterTampung) = counter0
                                    counterTampung = counterTampung + 1
                                    Exit For
                                ElseIf CInt(field.Substring(3, 2)) = Now.Month Then
                                    If CInt(field.Substring(0, 2)) < Now.Day Then
                                        tampung(counterTampung) = counter0
                                        counterTampung = counterTampung + 1
                                        Exit For
                                    ElseIf CInt(field.Substring(0, 2)) = Now.Day Then
                                        stepp = stepp + 1
                                    Else
                                        Exit For
                                    End If
                                Else
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If
                        End If
                    Next
                Catch ex As _
                        FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & _
                        "is not valid and will be skipped.")
                End Try
                counter0 = counter0 + 1
            End While
        End Using

        ' Each removal moves the later lines up by one, so the i-th stored position is lowered by
        ' i: positions 1 and 3 become clearEvent(1) and then clearEvent(2).
        For i As Integer = 0 To counterTampung - 1
            clearEvent(tampung(i) - i)
        Next
    End Sub
    ''' <summary>
    ''' Rewrites db.txt, keeping only lines longer than one character; nothing happens when the file
    ''' is missing.
    ''' </summary>
    Public Sub clearBlankLines()


        Dim fileLines() As String = New String() {}

        ' ensure file exists
        If System.IO.File.Exists(path & "\db.txt") Then

            ' read file
            Dim file As StreamReader = New StreamReader(path & "\db.txt")

            ' split file data into array by line breaks
            Dim fileData As String = file.ReadToEnd()
            ' Splitting on both CR and LF turns each CRLF into an extra empty entry, which the
            ' length test drops along with blank lines.
            fileLines = fileData.Split(ControlChars.Cr, ControlChars.Lf)
            file.Close()

            ' re-create the file
            Dim fileStrm As FileStream = New FileStream(path & "\db.txt", FileMode.Create)
            Dim writer As StreamWriter = New StreamWriter(fileStrm)

            ' re-write each non-blank line to the file
            For i As Integer = 0 To UBound(fileLines)
                If fileLines(i).Length > 1 Then
                    writer.WriteLine(fileLines(i))
                    ' Each line is flushed because only the FileStream is closed at the end, not
                    ' the writer that buffers the text.
                    writer.Flush()
                End If
            Next
            fileStrm.Close()
        End If

    End Sub
End Class
