' Stand-in for MicroStation: its add-in API, and a start that loads an add-in.
Imports System.Reflection

Public Class AddInAttribute
    Inherits Attribute
    Public Property MdlTaskID As String
End Class

Public MustInherit Class AddIn
    Public Class ReloadEventArgs
    End Class
    Public Class UnloadedEventArgs
    End Class
    Public Class UnloadingEventArgs
    End Class

    Public Event ReloadEvent(sender As AddIn, eventArgs As ReloadEventArgs)
    Public Event UnloadedEvent(sender As AddIn, eventArgs As UnloadedEventArgs)

    ''' <summary>
    ''' This stub's constructor ignores the descriptor, whereas MicroStation's AddIn uses it to bind
    ''' the instance to its loaded application.
    ''' </summary>
    Protected Sub New(mdlDesc As IntPtr)
    End Sub

    Protected MustOverride Function Run(commandLine As String()) As Integer

    Protected Overridable Sub OnUnloading(eventArgs As UnloadingEventArgs)
    End Sub

    Public Shared Sub Load(path As String, ParamArray keyIns As String())
        Dim type = Assembly.LoadFrom(path).GetTypes().First(Function(t) t.IsDefined(GetType(AddInAttribute), False))
        Dim instance As AddIn = Activator.CreateInstance(type, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {IntPtr.Zero}, Nothing)
        instance.Run({})
        For Each keyIn In keyIns
            instance.Take(keyIn)
        Next
    End Sub

    Private Sub Take(keyIn As String)
        If keyIn = "reload" Then RaiseEvent ReloadEvent(Me, New ReloadEventArgs)
        If keyIn = "unload" Then
            OnUnloading(New UnloadingEventArgs)
            RaiseEvent UnloadedEvent(Me, New UnloadedEventArgs)
        End If
    End Sub

    Shared Sub Main(args As String())
        Load(args(0), args.Skip(1).ToArray())
        Windows.Forms.Application.Run()
    End Sub
End Class
