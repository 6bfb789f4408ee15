' A progress dialog that shows either a percentage bar or an endless marquee. Setting Percent
' switches the bar to block style. Marquee switches it to marquee style and can start a timer that
' stops the animation by saving its speed and setting it to zero. The next Marquee call restores
' that saved speed.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Public Class CProgressForm

    Private m_MarqueeSpeed As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    Public Property Percent() As Integer
        Get
            Return ProgressBar.Value
        End Get
        Set(ByVal Value As Integer)
            ' ProgressBar rejects values outside its Minimum to Maximum range with an exception.
            ProgressBar.Value = Value

            'Moving/Continuous progress
            If ProgressBar.Style <> ProgressBarStyle.Blocks Then
                ProgressBar.Style = ProgressBarStyle.Blocks
            End If
        End Set
    End Property

    Public Property Message() As String
        Get
            Return MessageLabel.Text
        End Get
        Set(ByVal Value As String)
            MessageLabel.Text = Value
        End Set
    End Property

    Public Sub Complete()
        DoneButton.Text = "OK"
    End Sub

    Public Sub Marquee(ByVal Seconds As Integer)
        MarqueeTimer.Enabled = False
        ' Restores the speed that the timer tick stored. If the timer has never fired, the stored
        ' speed is still 0 and nothing changes.
        If ProgressBar.MarqueeAnimationSpeed = 0 AndAlso m_MarqueeSpeed > 0 Then
            ProgressBar.MarqueeAnimationSpeed = m_MarqueeSpeed
        End If
        If Seconds > 0 Then
            ' For example, Seconds = 3 gives a 3000 ms interval. Zero or less leaves the timer
            ' off, so the animation never stops.
            MarqueeTimer.Interval = Seconds * 1000
            MarqueeTimer.Enabled = True
        End If

        If ProgressBar.Style <> ProgressBarStyle.Marquee Then
            ProgressBar.Style = ProgressBarStyle.Marquee
        End If
    End Sub

    Private Sub MarqueeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarqueeTimer.Tick
        MarqueeTimer.Enabled = False
        ' Saves the speed only when it is non-zero, so a repeated tick can't overwrite the stored
        ' speed with 0.
        If ProgressBar.MarqueeAnimationSpeed <> 0 Then m_MarqueeSpeed = ProgressBar.MarqueeAnimationSpeed
        ProgressBar.MarqueeAnimationSpeed = 0
    End Sub
End Class
