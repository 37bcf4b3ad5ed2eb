' Stand-in for the outside control ExtListView.dll (an extended ListView). The program's forms use
' only the members and events of the ordinary ListView, so this is a plain ListView under that name.
Namespace Global.ExtListView
    Public Class ExtListView
        Inherits System.Windows.Forms.ListView
    End Class
End Namespace
