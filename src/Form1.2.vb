Imports System.Drawing.Printing
Imports Ionic.Zip
Imports Base
Imports ToolTipCustom

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
