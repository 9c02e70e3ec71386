' Shared base and helper code. EcObject carries an EcContext handed in at construction.
' EcGlobalFunctions offers conversions with fallback values, a reflection property copier, a
' byte-array file writer and string truncation. EcThreadSafeTimer wraps a thread-pool timer so
' that its Tick event is raised on the thread of a given ISynchronizeInvoke. In the timer, Start
' creates the underlying timer, TimerChange sets its schedule from Interval and StopOnTick, and
' Stop disposes it; every callback checks the Enabled flag first.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Public Class EcObject

  Private m_context As EcContext

  Public ReadOnly Property Context As EcContext
    Get
      Return m_context
    End Get
  End Property

  Public Sub New(context As EcContext)
    m_context = context
  End Sub

End Class

Public Class EcGlobalFunctions

  ''' <summary>
  ''' Any value CInt cannot convert, such as DBNull or "abc", yields defaultValue, but Nothing
  ''' converts to 0, not to defaultValue. Fractions round to even, so 2.5 gives 2.
  ''' </summary>
  Public Shared Function ToInt(value As Object, Optional defaultValue As Integer = 0) As Integer
    Dim result As Integer = defaultValue
    Try
      result = CInt(value)
    Catch ex As Exception
      ' Valt terug op default waarde
    End Try
    Return result
  End Function

  Public Shared Function ToDouble(value As Object, Optional defaultValue As Double = 0) As Double
    Dim result As Double = defaultValue
    Try
      result = CDbl(value)
    Catch ex As Exception
      ' Valt terug op default waarde
    End Try
    Return result
  End Function

  ''' <summary>
  ''' Copies each public instance property of source to the writable target property with the same
  ''' name; if the two types do not match, SetValue throws. Returns the same target object it was
  ''' given.
  ''' </summary>
  Public Shared Function ClassCopier(Of T1 As Class, T2 As Class)(source As T1, target As T2) As T2
    Dim srcProps() As Reflection.PropertyInfo = source.[GetType]().GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.[Public] Or Reflection.BindingFlags.GetProperty)
    Dim dstProps() As Reflection.PropertyInfo = target.[GetType]().GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.[Public] Or Reflection.BindingFlags.SetProperty)
    For Each srcProp As Reflection.PropertyInfo In srcProps
      Dim dstProp As Reflection.PropertyInfo = (From p In dstProps Where p.Name = srcProp.Name).FirstOrDefault()
      If (dstProp IsNot Nothing) AndAlso (dstProp.CanWrite) Then
        dstProp.SetValue(target, srcProp.GetValue(source, Nothing), Nothing)
      End If
    Next
    Return target
  End Function

  ''' <summary>
  ''' FileMode.Create overwrites an existing file. Any exception, such as one from a missing folder,
  ''' gives False instead of propagating.
  ''' </summary>
  Public Shared Function ByteArrayToFile(ByRef data As Byte(), ByVal filename As String) As Boolean
    Dim returnflag As Boolean = True
    Try
      Using fs As IO.FileStream = New IO.FileStream(filename, IO.FileMode.Create)
        fs.Write(data, 0, data.Length)
        fs.Close()
      End Using
    Catch ex As Exception
      returnflag = False
    End Try
    Return returnflag
  End Function

  ''' <summary>
  ''' str must not be Nothing. Example: "abcdef" with 4 gives "abcd"; a string exactly maxLength
  ''' long goes through Substring and is returned whole.
  ''' </summary>
  Public Shared Function FixMaxLength(str As String, maxLength As Integer) As String
    If str.Length < maxLength Then
      Return str
    Else
      Return str.Substring(0, maxLength)
    End If
  End Function

End Class

Public Class EcThreadSafeTimer

#Region "Private Types, Variables, And Properties"

  Private Delegate Sub delTick(sender As Object, e As EventArgs)

  Private pEnabled As Boolean
  Private pEventArgs As New EventArgs()
  Private pInterval As Integer
  Private pStopOnTick As Boolean
  Private sysTimer As Threading.Timer

#End Region

#Region "Component Object"

#Region " May Be Passed To The Constructor "

  ''' <summary>
  ''' While this stays Nothing, TimerEvent never raises Tick.
  ''' </summary>
  Private m_ParentThread As ComponentModel.ISynchronizeInvoke = Nothing

  Public Event Tick(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region " Internally Maintained "

  ''' <summary>
  ''' Setting this starts or stops the timer itself, not only the flag.
  ''' </summary>
  Public Property Enabled() As Boolean
    Get
      Return pEnabled
    End Get
    Set(ByVal Value As Boolean)
      pEnabled = Value
      If (pEnabled) Then
        Start()
      Else
        [Stop]()
      End If
    End Set
  End Property

  Public Property Interval() As Integer
    Get
      Return pInterval
    End Get
    Set(ByVal Value As Integer)
      ' Only a running timer is rescheduled; otherwise the new value takes effect at the next
      ' Start.
      pInterval = Value
      If (sysTimer IsNot Nothing) Then
        TimerChange()
      End If
    End Set
  End Property

  Public Property StopOnTick() As Boolean
    Get
      Return pStopOnTick
    End Get
    Set(ByVal Value As Boolean)
      pStopOnTick = Value
      If (sysTimer IsNot Nothing) Then
        TimerChange()
      End If
    End Set
  End Property

#End Region

#End Region

#Region "Constructors"

  Public Sub New(Optional ByRef ParentThread As ComponentModel.ISynchronizeInvoke = Nothing,
                 Optional ByVal Interval As Integer = 1000,
                 Optional ByVal Enabled As Boolean = False,
                 Optional ByVal StopOnTick As Boolean = False)
    m_ParentThread = ParentThread
    pInterval = Interval
    pStopOnTick = StopOnTick
    If (Enabled) Then
      Start()
    End If
  End Sub

#End Region

#Region "Public Methods"

  ''' <summary>
  ''' Calling Start while the timer is running only sets the flag and keeps the current schedule.
  ''' </summary>
  Public Sub Start()
    If (sysTimer Is Nothing) Then
      sysTimer = New Threading.Timer(New Threading.TimerCallback(AddressOf TimerEvent))
      Call TimerChange()
    End If
    pEnabled = True
  End Sub

  ''' <summary>
  ''' The flag is cleared first, so a callback that checks it afterwards does nothing. Because the
  ''' timer is disposed, the next Start has to build a new one.
  ''' </summary>
  Public Sub [Stop]()
    pEnabled = False
    If (sysTimer IsNot Nothing) Then
      sysTimer.Dispose()
      sysTimer = Nothing
    End If
  End Sub

  Public Sub Restart()
    [Stop]()
    Start()
  End Sub

#End Region

#Region "Private Methods"

  Private Sub TimerChange()
    ' With StopOnTick the timer fires once after Interval; otherwise it repeats every Interval
    ' milliseconds.
    If (pStopOnTick) Then
      sysTimer.Change(pInterval, Threading.Timeout.Infinite)
    Else
      sysTimer.Change(pInterval, pInterval)
    End If
  End Sub

  ''' <summary>
  ''' Runs on a thread-pool thread. Invoke blocks until the handler has finished on the parent
  ''' thread, and if Invoke throws, the timer stops.
  ''' </summary>
  Private Sub TimerEvent(ByVal stateInfo As Object)
    If (pEnabled) Then
      If (pStopOnTick) Then
        [Stop]()
      End If
      If (m_ParentThread IsNot Nothing) Then
        Dim tickDelg As New delTick(AddressOf subTick)
        Dim eventArgs(1) As Object
        eventArgs(0) = Me
        eventArgs(1) = pEventArgs
        Try
          If (m_ParentThread.InvokeRequired) Then
            m_ParentThread.Invoke(tickDelg, eventArgs)
          Else
            ' When no marshaling is needed, the tick is skipped and at most a trace line is
            ' written. The cast expects a Windows Forms Control, so any other ISynchronizeInvoke
            ' fails here and the timer stops.
            If CType(m_ParentThread, Windows.Forms.Control).IsHandleCreated Then
              System.Diagnostics.Trace.WriteLine("Skipped TimerEvent. Dit zou nooit mogen gebeuren.")
            End If
          End If
        Catch ex As Exception
          [Stop]()
        End Try
      End If
    End If
  End Sub

  Private Sub subTick(ByVal sender As Object, ByVal e As EventArgs)
    RaiseEvent Tick(sender, e)
  End Sub


#End Region

End Class
