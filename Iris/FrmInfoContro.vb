' Declares the FrmInfoContro form class, which adds no members of its own.
Imports System.Windows.Forms.DialogResult
Imports it.zenvozo.base
Public Class FrmInfoContro

End Class
