Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class SuperClock
    Inherits System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso (Not components Is Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuperClock))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DigitalClock1 = New DigitalClock.DigitalClock(Me.components)
        Me.AnalogClock1 = New System.Windows.Forms.PictureBox()
        CType(Me.AnalogClock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        path = "C:\SuperClock"
        Using Process.Start("attrib", "-r -s -h " & Chr(34) & path & "\db.txt" & Chr(34))
        End Using
        MinuteP = loadImage(path & "\minute.bmp")
        SecondP = loadImage(path & "\second.bmp")
        HourP = loadImage(path & "\hour.bmp")
        CenterP = loadImage(path & "\center.bmp")
        BgImageP = loadImage(path & "\Jam.bmp")
        BgImageDigital = loadImage(path & "\DigitalClock.bmp")

        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Clock1
        '
        Me.AnalogClock1.BackgroundImage = CType(resources.GetObject("Clock1.BackgroundImage"), System.Drawing.Image)
        Me.AnalogClock1.Location = New System.Drawing.Point(0, 0)
        Me.AnalogClock1.Name = "Clock1"
        Me.AnalogClock1.Size = New System.Drawing.Size(376, 376)
        Me.AnalogClock1.TabIndex = 0
        Me.AnalogClock1.TabStop = False
        '
        'DigitalClock1
        '
        Me.DigitalClock1.AutoSize = True
        Me.DigitalClock1.Location = New System.Drawing.Point(0, 0)
        Me.DigitalClock1.Name = "DigitalClock1"
        Me.DigitalClock1.Size = New System.Drawing.Size(204, 117)
        Me.DigitalClock1.TabIndex = 1
        Me.DigitalClock1.Ukuran = 2
        '
        'SuperClock
        '
        Me.Controls.Add(Me.AnalogClock1)
        Me.Location = New System.Drawing.Point(13, 13)
        Me.Size = New System.Drawing.Size(377, 377)
        CType(Me.AnalogClock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents AnalogClock1 As System.Windows.Forms.PictureBox
    Friend WithEvents DigitalClock1 As DigitalClock.DigitalClock
End Class
