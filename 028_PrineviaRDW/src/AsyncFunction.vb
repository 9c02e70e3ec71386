Imports System.ComponentModel
Imports System.Threading
''' <summary>
''' Runs one function on a BackgroundWorker while the calling thread keeps pumping Windows
''' messages. It then returns the function's value or rethrows its exception. Only one call may
''' run at a time per instance, because every call shares the same result field.
''' </summary>
Public Class Threader
    Inherits System.ComponentModel.Component

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            ' Adding the component to the container means disposing the container also
            ' disposes this component.
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        'Required for Windows.Forms Class Composition Designer support
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
    End Sub

    Private WithEvents BackgroundWorker1 As BackgroundWorker
    ''' <summary>
    ''' Start and wait for a background thread, return upone completion.
    ''' Incoming exceptions in the background thread will be rethrown.
    ''' </summary>
    Public Function ThreadedFunctionBlocking(method As Func(Of Object, Object), ParamArray args() As Object) As Object

        ' Pass method to background thread
        m_Method = method
        ' Only args(0) is ever passed to the method and any further arguments are ignored. An
        ' empty array surfaces as an IndexOutOfRangeException, which this call rethrows.
        m_Args = args

        ' This throws InvalidOperationException if the worker is still busy. That can happen
        ' when DoEvents below runs a UI handler that calls this method again.
        BackgroundWorker1.RunWorkerAsync()

        ' Wait for completion
        Do
            ' When this is called from a Windows Forms thread, RunWorkerCompleted is posted to
            ' this thread's message queue. Pumping messages here is what lets it run and lets
            ' IsBusy turn False.
            System.Windows.Forms.Application.DoEvents()
            ' Sleeping between pumps keeps the wait from spinning a core. Each check of IsBusy
            ' happens at most about 20 ms late.
            System.Threading.Thread.Sleep(20)
        Loop While BackgroundWorker1.IsBusy

        ' Upon completion
        If TypeOf m_Result Is Exception Then
            ' Any result that is an Exception is thrown, including one the method returned as
            ' its normal value.
            Throw CType(m_Result, Exception)
        Else
            Return m_Result
        End If
    End Function

    Private m_Method As Func(Of Object, Object)

    Private m_Args() As Object

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Execute the function
        Try
            ' Exceptions are caught and carried out as the result instead of being reported
            ' through e.Error.
            e.Result = m_Method(m_Args(0))
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Private m_Result As Object

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        m_Result = e.Result
    End Sub
End Class


''' <summary>
''' Typed variant that keeps the exception apart from the result, so an Exception returned as a
''' value is not thrown. The same one-call-at-a-time rule applies.
''' </summary>
Public Class ThreaderV2(Of TResult)
    Implements IDisposable

    Sub New()
        m_BackgroundWorker = New BackgroundWorker
    End Sub

    Private WithEvents m_BackgroundWorker As BackgroundWorker
    ''' <summary>
    ''' Start and wait for a background thread, return upone completion.
    ''' Incoming exceptions in the background thread will be rethrown.
    ''' </summary>
    Public Function ThreadedFunctionBlocking(method As Func(Of TResult)) As TResult

        ' Pass method to background thread
        m_Method = method
        ' Cleared so that an exception from a previous call is not thrown again. m_Result is
        ' not cleared, but it is only returned when no exception occurred.
        m_Exception = Nothing

        m_BackgroundWorker.RunWorkerAsync()

        ' Wait for completion
        Do
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(20)
        Loop While m_BackgroundWorker.IsBusy

        ' Upon completion
        If Not m_Exception Is Nothing Then
            Throw m_Exception
        Else
            Return m_Result
        End If
    End Function

    Private m_Method As Func(Of TResult)

    Private m_Result As TResult

    Private m_Exception As Exception

    Private Sub BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles m_BackgroundWorker.DoWork
        ' Execute the function
        Try
            ' Runs on the worker thread. The waiting thread reads these fields only after
            ' IsBusy has turned False.
            m_Result = m_Method()
        Catch ex As Exception
            m_Exception = ex
        End Try
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                m_BackgroundWorker?.Dispose()

            End If
        End If
        ' Set even when disposing is False, so a later Dispose(True) does not dispose the
        ' worker.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region

End Class
