Imports System.Timers

Public Class FormDemora
    Sub New()
        InitializeComponent()
        _Elapsed = False
        Demora = 100
        tmr = New Timers.Timer(Demora)
        tmr.SynchronizingObject = Me
        '----------------Propiedad TMR solicita evento de cambio de valor----------
        '------The SynchronizingObject property is used so that the event is raised 
        '------in the context of the user interface with which the timer is associated. 
        '------Otherwise, the event is called on a thread from the ThreadPool class\
        tmr.AutoReset = False
        '----------Si se pone en TRUE, vuelve a iniciar la cuenta cada vez que dispara el evento
    End Sub
    Private Sub FormDemora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reapplied here so a Demora or Interval set after construction, before showing, takes
        ' effect. Zero or less makes the timer throw.
        tmr.Interval = Demora
        tmr.Start()
        '-----------Nota existen dos formas miembrro Start y Enable, una sola inicia la cuenta y
        '------otra habilita/inhabilita el reinicio de la cuenta (VALOR FALSE, no inicia la cuenta)
    End Sub

    Private Sub FormDemora_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        tmr.Stop()
        tmr.Dispose()
    End Sub

    Private Sub tmr_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmr.Elapsed
        _Elapsed = True
        ' Under ShowDialog, setting DialogResult closes the form. AutoReset is False, so this runs
        ' once.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    '-------------------DIALOGO DEMORA-------------------
    Private WithEvents tmr As Timers.Timer

    Property Demora() As Double
    ''' <summary>
    ''' Same value as Demora, in milliseconds.
    ''' </summary>
    Property Interval() As Double
        Get
            Return Demora
        End Get
        Set(ByVal value As Double)
            Demora = value
        End Set
    End Property
    ''' <summary>
    ''' True only once the timer has fired.
    ''' </summary>
    ReadOnly Property Elapsed() As Boolean
        Get
            Return _Elapsed
        End Get
    End Property
    Private _Elapsed As Boolean
    Sub SetMsg(Msg As String)
        lbMsg.Text = Msg
    End Sub
End Class
