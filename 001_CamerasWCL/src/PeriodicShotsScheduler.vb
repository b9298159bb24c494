' Raises PeriodicShotRequired once per period from one auto-resetting timer, between an optional
' start time of day and an optional end time of day. Start sets the period as the timer's interval
' and attaches PeriodsStart, which checks on each tick whether the start time has come; once it
' has, it swaps itself for PeriodElapsed and raises PeriodicShotsStarted. PeriodElapsed raises a
' shot on every later tick and ends the run itself when the end time is reached; otherwise Stop
' ends it. While _IsScheduling is True, a second Start does nothing.
Imports System.Timers

Public Class PeriodicShotsScheduler
    Implements IDisposable

    Public Sub New()
        MyBase.New()

        _Timer = New Timer With {
            .AutoReset = True
        }
        _StartAt = TimeSpan.Zero
        _Period = TimeSpan.Zero
        _EndAt = TimeSpan.Zero

        _IsScheduling = False
    End Sub

    Private WithEvents _Timer As Timer
    Private _StartAt As TimeSpan
    Private _Period As TimeSpan
    Private _EndAt As TimeSpan

    Private _IsScheduling As Boolean

    Public ReadOnly Property IsScheduling() As Boolean
        Get
            Return _IsScheduling
        End Get
    End Property

    Public Sub Start(period As TimeSpan, Optional startat As TimeSpan = Nothing, Optional endat As TimeSpan = Nothing)
        If Not _IsScheduling Then
            ' The period becomes the timer's interval, which must be greater than zero.
            If period = TimeSpan.Zero Then Throw New ArgumentException("Period can not be zero", paramName:="period")

            ' TimeSpan Nothing is TimeSpan.Zero, so an omitted start, midnight, or a time already
            ' past all start checking from now.
            If startat = Nothing OrElse startat <= Now.TimeOfDay Then
                _StartAt = Now.TimeOfDay.Exact
            Else
                _StartAt = startat.Exact
            End If

            _Period = period.Exact
            ' A zero end time means the run has no end of its own and lasts until Stop.
            _EndAt = endat

            AddHandler _Timer.Elapsed, AddressOf PeriodsStart

            _Timer.Interval = _Period.TotalMilliseconds
            _Timer.Start()

            _IsScheduling = True

            RaiseEvent PeriodicShotsScheduled(Me, Nothing)
        End If
    End Sub

    Public Sub [Stop]()
        If _IsScheduling Then
            RemoveHandler _Timer.Elapsed, AddressOf PeriodsStart
            RemoveHandler _Timer.Elapsed, AddressOf PeriodElapsed
            _Timer.Stop()

            _IsScheduling = False

            RaiseEvent PeriodicShotsEnded(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' This check runs only once per period, so the start can be noticed up to one period late, and
    ''' the first shot comes one period after that. With a 10-minute period started at 12:00 for
    ''' 12:05, Started is raised at 12:10 and the first shot at 12:20.
    ''' </summary>
    Private Sub PeriodsStart(sender As Object, e As ElapsedEventArgs)
        If Now.TimeOfDay >= _StartAt Then

            AddHandler _Timer.Elapsed, AddressOf PeriodElapsed
            RemoveHandler _Timer.Elapsed, AddressOf PeriodsStart

            RaiseEvent PeriodicShotsStarted(Me, Nothing)

        End If
    End Sub

    Private Sub PeriodElapsed(sender As Object, e As ElapsedEventArgs)
        RaiseEvent PeriodicShotRequired(Me, Nothing)

        ' Times are compared by time of day only, so an end time already past when a shot fires
        ' ends the run right after that shot.
        If _EndAt <> Nothing Then
            If Now.TimeOfDay >= _EndAt Then
                RemoveHandler _Timer.Elapsed, AddressOf PeriodElapsed
                _Timer.Stop()

                _IsScheduling = False

                RaiseEvent PeriodicShotsEnded(Me, Nothing)

            End If
        End If
    End Sub

    Public Event PeriodicShotsScheduled As EventHandler(Of EventArgs)
    Public Event PeriodicShotsStarted As EventHandler(Of EventArgs)
    Public Event PeriodicShotsEnded As EventHandler(Of EventArgs)
    Public Event PeriodicShotRequired As EventHandler(Of EventArgs)

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Руководствуйтесь следующим, чтобы определить лишние вызовы

    ' Переопределить Finalize(), только если приведенный выше код Dispose(ByVal disposing As Boolean) использует код для освобождения неуправляемых ресурсов.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Освободить управляемые ресурсы, вызванные другим кодом.
                _Timer.Stop()
                _Timer.Dispose()
                _Timer = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Этот код добавлен правильной реализацией класса, чтобы разрешить последующее освобождение ресурсов.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Не изменяйте этот код. Разместите код очистки в приведенном выше методе Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
