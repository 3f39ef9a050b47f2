' MicroStation add-in entry point. The constructor stores the instance in the shared Addin field.
' Both the Run command and the reload event open a new FrmPlaceNotes window. Unloading defers to
' the base class.
Imports Bentley.MstnPlatformNET
Imports Bentley.Interop.MicroStationDGN
Imports Bentley.MicroStation
Imports System

<AddInAttribute(MdlTaskID:="BriteZa")>
Friend NotInheritable Class Program
    Inherits AddIn

    ''' <summary>
    ''' Stays Nothing until the constructor runs.
    ''' </summary>
    Public Shared Addin As Program = Nothing

    Private Sub New(ByVal mdlDesc As IntPtr)
        MyBase.New(mdlDesc)
        Addin = Me
    End Sub

    Protected Overrides Function Run(ByVal commandLine As String()) As Integer
        ' A new form is created on every run, so repeated runs open separate windows.
        Dim frm As New FrmPlaceNotes
        ' Show is modeless, so Run returns 0 at once while the form stays open.
        frm.Show()
        Return 0
    End Function

    Private Sub BriteZa_ReloadEvent(ByVal sender As AddIn, ByVal eventArgs As ReloadEventArgs) Handles MyBase.ReloadEvent
        Dim frm As New FrmPlaceNotes
        frm.Show()
    End Sub

    Protected Sub BriteZa_UnloadedEvent(ByVal sender As AddIn, ByVal eventArgs As UnloadedEventArgs) Handles MyBase.UnloadedEvent
    End Sub

    Protected Overrides Sub OnUnloading(eventArgs As AddIn.UnloadingEventArgs)
        MyBase.OnUnloading(eventArgs)
    End Sub

End Class
