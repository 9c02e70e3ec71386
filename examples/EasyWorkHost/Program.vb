' EasyWorkHost: stands in for the outside (VB6 / .NET) EasyWork program. It starts one job: EasyWorkHost <job> [args]
Imports System.Configuration
Imports System.Reflection

Module Program

    Public Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("EasyWorkHost <job> [args]; jobs:")
            For Each m In GetType(HostJobs).GetMethods(BindingFlags.Public Or BindingFlags.Static).Where(Function(x) x.Name Like "J###_*").OrderBy(Function(x) x.Name)
                Console.WriteLine("  " & m.Name.Replace("_", "-"))
            Next
            Return 0
        End If
        Dim job = GetType(HostJobs).GetMethod(args(0).Replace("-", "_"), BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
        If job Is Nothing Then
            Console.Error.WriteLine("Unknown job: " & args(0))
            Return 2
        End If
        AddHandler Application.ThreadException, Sub(sender, e) HostJobs.StepFailed(Form.ActiveForm, e.Exception.Message)
        Try
            job.Invoke(Nothing, New Object() {args.Skip(1).ToArray()})
            Return 0
        Catch ex As TargetInvocationException
            Console.Error.WriteLine("ERROR: " & ex.InnerException.ToString())
            Return 1
        End Try
    End Function

End Module

Partial Public Class HostJobs

    ''' <summary>A connection string or setting from App.config (connection strings first).</summary>
    Public Shared Function Setting(name As String) As String
        Dim cs = ConfigurationManager.ConnectionStrings(name)
        If cs IsNot Nothing Then Return cs.ConnectionString
        Return ConfigurationManager.AppSettings(name)
    End Function

    ''' <summary>A step on a screen failed, or the screen waits for none: prints it and ends the job with exit code 1, which closes its screens.</summary>
    Public Shared Sub StepFailed(form As Form, message As String)
        Console.WriteLine("  step on [{0}] failed: {1}", form?.Text, message)
        Console.Out.Flush()
        Environment.Exit(1)
    End Sub

    Public Shared Function Arg(args As String(), index As Integer, defaultValue As String) As String
        Return If(args.Length > index, args(index), defaultValue)
    End Function

End Class
