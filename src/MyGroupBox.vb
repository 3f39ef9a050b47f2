' Declares a public class that has no members or behavior.
Imports System.Windows.Forms
Public Class MyGroupBox

End Class
