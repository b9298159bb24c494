Imports System.Timers
''' <summary>
''' Alternates record start and end requests. It waits one period, requests a start, waits one
''' interval, requests an end, and repeats. Events are raised on a thread-pool thread.
''' </summary>
Public Class PeriodicRecordsScheduler
    Implements IDisposable

    Public Sub New()
        MyBase.New()

        _Timer = New Timer With {
            .AutoReset = True
        }
    End Sub

    Private WithEvents _Timer As Timer
    ' Stop and the tick handlers run one at a time, so no tick restarts the timer after Stop.
    Private ReadOnly _Lock As New Object

    Private _StartAt As TimeSpan
    Private _EndAt As TimeSpan
    Private _Period As TimeSpan
    Private _Interval As TimeSpan

    Private _IsScheduling As Boolean = False

    Public ReadOnly Property IsScheduling As Boolean
        Get
            Return _IsScheduling
        End Get
    End Property

    Public Sub Start(interval As TimeSpan,
                     period As TimeSpan,
                     Optional startat As TimeSpan = Nothing,
                     Optional endat As TimeSpan = Nothing)

        If Not _IsScheduling Then

            ' A passed or missing start time means start now. A missing endat, which is zero,
            ' means run until Stop.
            If startat = Nothing OrElse startat <= Now.TimeOfDay Then
                startat = Now.TimeOfDay
            End If

            _StartAt = startat.Exact

            _Interval = interval.Exact
            _Period = period.Exact

            _EndAt = endat

            ' Polls once a second until the start time of day is reached, so the first switch may
            ' lag it by up to a second.
            _Timer.Interval = 1000
            _Timer.Start()

            AddHandler _Timer.Elapsed, AddressOf PeriodsStart

            _IsScheduling = True

            RaiseEvent PeriodicRecordsScheduled(Me, Nothing)
        End If
    End Sub

    Public Sub [Stop]()
        SyncLock _Lock
            If _IsScheduling Then
                _Timer.Stop()
                RemoveHandler _Timer.Elapsed, AddressOf PeriodsStart
                RemoveHandler _Timer.Elapsed, AddressOf IntervalStart
                RemoveHandler _Timer.Elapsed, AddressOf IntervalEnd
                _IsScheduling = False

                RaiseEvent PeriodicRecordsFinished(Me, Nothing)

            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Example: start reached at 08:00 with a 5 min period and a 1 min interval gives a start
    ''' request at 08:05, an end at 08:06, a start at 08:11 and an end at 08:12.
    ''' </summary>
    Private Sub PeriodsStart(sender As Object, e As ElapsedEventArgs)
        SyncLock _Lock
            ' A tick that waited for Stop does nothing.
            If Not _IsScheduling Then Return
            If Now.TimeOfDay >= _StartAt Then
                RemoveHandler _Timer.Elapsed, AddressOf PeriodsStart
                AddHandler _Timer.Elapsed, AddressOf IntervalStart

                ' Stop and Start restart the countdown so the new interval counts from this tick.
                _Timer.Stop()
                _Timer.Interval = _Period.TotalMilliseconds
                _Timer.Start()

                RaiseEvent PeriodicRecordsStarted(Me, Nothing)
            End If
        End SyncLock
    End Sub

    Private Sub IntervalStart(sender As Object, e As ElapsedEventArgs)
        SyncLock _Lock
            ' A tick that waited for Stop does nothing.
            If Not _IsScheduling Then Return
            RemoveHandler _Timer.Elapsed, AddressOf IntervalStart
            AddHandler _Timer.Elapsed, AddressOf IntervalEnd

            _Timer.Stop()
            _Timer.Interval = _Interval.TotalMilliseconds
            _Timer.Start()

            RaiseEvent PeriodicRecordStartRequired(Me, Nothing)
        End SyncLock
    End Sub

    Private Sub IntervalEnd(sender As Object, e As ElapsedEventArgs)
        SyncLock _Lock
            ' A tick that waited for Stop does nothing.
            If Not _IsScheduling Then Return
            RemoveHandler _Timer.Elapsed, AddressOf IntervalEnd
            AddHandler _Timer.Elapsed, AddressOf IntervalStart

            _Timer.Stop()
            _Timer.Interval = _Period.TotalMilliseconds
            _Timer.Start()

            RaiseEvent PeriodicRecordEndRequired(Me, Nothing)

            ' Stops if the next start would fall at or after the end time, so no recording begins past
            ' it. With the end at 08:10, the end request at 08:06 sees 08:11 and finishes.
            ' PeriodicRecordEndRequired always comes before PeriodicRecordsFinished.
            If _EndAt <> Nothing Then
                If Now.TimeOfDay + _Period >= _EndAt Then
                    Me.[Stop]()
                End If
            End If
        End SyncLock
    End Sub


    Public Event PeriodicRecordsScheduled As EventHandler(Of EventArgs)
    Public Event PeriodicRecordsStarted As EventHandler(Of EventArgs)
    Public Event PeriodicRecordsFinished As EventHandler(Of EventArgs)

    Public Event PeriodicRecordStartRequired As EventHandler(Of EventArgs)
    Public Event PeriodicRecordEndRequired As EventHandler(Of EventArgs)

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Руководствуйтесь следующим, чтобы определить лишние вызовы

    ' Переопределить Finalize(), только если приведенный выше код Dispose(ByVal disposing As Boolean) использует код для освобождения неуправляемых ресурсов.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Освободить управляемые ресурсы, вызванные другим кодом.
                Me.[Stop]()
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
