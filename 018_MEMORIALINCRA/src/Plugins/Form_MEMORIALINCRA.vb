' Declares the class Form_MEMORIALINCRA, which has no members.
Namespace Plugins
Public Class Form_MEMORIALINCRA
End Class
End Namespace
