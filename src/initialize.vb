' Declares an empty Initialize class that holds no members.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class Initialize

End Class
