<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DigitalClock
    Inherits System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Panel overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblJam = New System.Windows.Forms.Label()
        Me.lblMenit = New System.Windows.Forms.Label()
        Me.lblDetik = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StopWatch1 = New ClassLibrary1.StopWatch(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(123, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 39)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = ":"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(55, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 39)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = ":"
        '
        'lblJam
        '
        Me.lblJam.AutoSize = True
        Me.lblJam.BackColor = System.Drawing.Color.Transparent
        Me.lblJam.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJam.Location = New System.Drawing.Point(3, 9)
        Me.lblJam.Name = "lblJam"
        Me.lblJam.Size = New System.Drawing.Size(62, 42)
        Me.lblJam.TabIndex = 1
        Me.lblJam.Text = "00"
        '
        'lblMenit
        '
        Me.lblMenit.AutoSize = True
        Me.lblMenit.BackColor = System.Drawing.Color.Transparent
        Me.lblMenit.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenit.Location = New System.Drawing.Point(71, 9)
        Me.lblMenit.Name = "lblMenit"
        Me.lblMenit.Size = New System.Drawing.Size(62, 42)
        Me.lblMenit.TabIndex = 2
        Me.lblMenit.Text = "00"
        '
        'lblDetik
        '
        Me.lblDetik.AutoSize = True
        Me.lblDetik.BackColor = System.Drawing.Color.Transparent
        Me.lblDetik.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetik.Location = New System.Drawing.Point(139, 9)
        Me.lblDetik.Name = "lblDetik"
        Me.lblDetik.Size = New System.Drawing.Size(62, 42)
        Me.lblDetik.TabIndex = 3
        Me.lblDetik.Text = "00"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'StopWatch1
        '
        Me.StopWatch1.BackColor = System.Drawing.Color.Transparent
        Me.StopWatch1.Location = New System.Drawing.Point(25, 51)
        Me.StopWatch1.Name = "StopWatch1"
        Me.StopWatch1.Size = New System.Drawing.Size(151, 63)
        Me.StopWatch1.TabIndex = 0
        '
        'DigitalClock
        '
        Me.AutoSize = True
        Me.Controls.Add(Me.lblDetik)
        Me.Controls.Add(Me.lblMenit)
        Me.Controls.Add(Me.lblJam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StopWatch1)
        Me.Location = New System.Drawing.Point(12, 12)
        Me.Name = "Panel1"
        Me.Size = New System.Drawing.Size(207, 120)
        Me.TabIndex = 1
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblJam As System.Windows.Forms.Label
    Friend WithEvents lblMenit As System.Windows.Forms.Label
    Friend WithEvents lblDetik As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StopWatch1 As ClassLibrary1.StopWatch
End Class
