' Declares class frmTest in this namespace; this file adds no members.
Namespace PravachanPlayer
Public Class frmTest

End Class
End Namespace
