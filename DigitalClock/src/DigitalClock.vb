''' <summary>
''' A clock control that shows the current time in three labels and can switch between three fixed
''' layout sizes. A timer tick reads the clock once and writes the hour, minute and second, each
''' padded to two digits. The Ukuran setter moves and resizes the three time labels, the two labels
''' placed between them, StopWatch1 and the control itself. It then records the control's width and
''' height in panjang and lebar. Ukuran values other than 1, 2 or 3 are stored but leave the current
''' layout unchanged.
''' </summary>
Public Class DigitalClock

    ''' <summary>
    ''' Backing value for Ukuran. It keeps whatever was assigned, including values that have no
    ''' layout.
    ''' </summary>
    Private Property nilaiUkuran As Integer
    ''' <summary>
    ''' Holds the control's height as last set by Ukuran, for example 163 for size 1. It is publicly
    ''' writable, and writing it does not resize anything.
    ''' </summary>
    Public Property lebar As Integer
    ''' <summary>
    ''' Holds the control's width as last set by Ukuran, for example 282 for size 1. Like lebar, it
    ''' is only a record and does not drive the layout.
    ''' </summary>
    Public Property panjang As Integer

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Now is read once so all three fields come from the same instant. Separate reads could
        ' straddle a rollover, for example showing the old minute with the new hour at 12:59:59 to
        ' 13:00:00.
        Dim dt As DateTime = Now

        ' Values below 10 get a leading zero, so second 7 shows "07" while 42 stays "42".
        If dt.Second < 10 Then
            lblDetik.Text = "0" & dt.Second.ToString
        Else
            lblDetik.Text = dt.Second.ToString
        End If

        If dt.Minute < 10 Then
            lblMenit.Text = "0" & dt.Minute.ToString
        Else
            lblMenit.Text = dt.Minute.ToString
        End If

        ' Hour is the 24-hour value from 0 to 23, so 9 p.m. shows "21" and midnight shows "00".
        If dt.Hour < 10 Then
            lblJam.Text = "0" & dt.Hour.ToString()
        Else
            lblJam.Text = dt.Hour.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Selects one of three fixed layouts, from 1 (largest) to 3 (smallest). Every position, size
    ''' and font in each branch is an absolute value, so reapplying the same size gives the same
    ''' result.
    ''' </summary>
    Public Property Ukuran As Integer
        Get
            Return nilaiUkuran
        End Get
        Set(ByVal value As Integer)
            nilaiUkuran = value
            If value = 1 Then
                lblJam.Font = New Font("Microsoft Sans Serif", 39.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblJam.Location = New Point(3, 7)
                lblJam.Size = New System.Drawing.Size(87, 61)
                lblMenit.Font = New Font("Microsoft Sans Serif", 39.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblMenit.Location = New Point(96, 7)
                lblMenit.Size = New System.Drawing.Size(87, 61)
                lblDetik.Font = New Font("Microsoft Sans Serif", 39.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblDetik.Location = New Point(192, 7)
                lblDetik.Size = New System.Drawing.Size(87, 61)
                Label1.Font = New Font("Microsoft Sans Serif", 39.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Label1.Location = New Point(73, 3)
                Label1.Size = New System.Drawing.Size(43, 61)
                Label2.Font = New Font("Microsoft Sans Serif", 39.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Label2.Location = New Point(168, 3)
                Label2.Size = New System.Drawing.Size(43, 61)
                ' Places StopWatch1 below the time row; the labels end at y 68, and StopWatch1
                ' starts at 81.
                StopWatch1.Location = New Point(61, 81)
                ' Me.Size resizes the control itself, and the next two lines copy that width and
                ' height into panjang and lebar.
                Me.Size = New System.Drawing.Size(282, 163)
                panjang = 282
                lebar = 163
            ElseIf value = 2 Then
                Label1.Font = New Font("Microsoft Sans Serif", 26.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Label1.Location = New Point(123, 9)
                Label1.Size = New System.Drawing.Size(28, 39)
                Label2.Font = New Font("Microsoft Sans Serif", 26.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Label2.Location = New Point(55, 9)
                Label2.Size = New System.Drawing.Size(28, 39)
                lblJam.Font = New Font("Microsoft Sans Serif", 27.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblJam.Location = New Point(3, 9)
                lblJam.Size = New System.Drawing.Size(62, 42)
                lblMenit.Font = New Font("Microsoft Sans Serif", 27.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblMenit.Location = New Point(71, 9)
                lblMenit.Size = New System.Drawing.Size(62, 42)
                lblDetik.Font = New Font("Microsoft Sans Serif", 27.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblDetik.Location = New Point(139, 9)
                lblDetik.Size = New System.Drawing.Size(62, 42)
                ' The smaller 27.75-point labels end at y 51, so StopWatch1 moves up to start
                ' right there.
                StopWatch1.Location = New Point(25, 51)
                Me.Size = New System.Drawing.Size(207, 120)
                panjang = 207
                lebar = 120
            ElseIf value = 3 Then
                lblDetik.Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblDetik.Location = New Point(105, 7)
                lblDetik.Size = New System.Drawing.Size(41, 29)
                Label2.Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Label2.Location = New Point(94, 5)
                Label2.Size = New System.Drawing.Size(20, 29)
                lblMenit.Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblMenit.Location = New Point(60, 7)
                lblMenit.Size = New System.Drawing.Size(41, 29)
                lblJam.Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblJam.Location = New Point(13, 7)
                lblJam.Size = New System.Drawing.Size(41, 29)
                Label1.Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Label1.Location = New Point(47, 5)
                Label1.Size = New System.Drawing.Size(20, 29)
                ' At size 3 the 18-point labels end at y 36, so StopWatch1 sits just below them at
                ' 39 inside the 156 by 106 control.
                StopWatch1.Location = New Point(3, 39)
                Me.Size = New System.Drawing.Size(156, 106)
                panjang = 156
                lebar = 106
            End If
        End Set
    End Property


End Class
