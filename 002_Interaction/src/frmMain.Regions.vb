Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Component Designer generated code "

#End Region

#Region " Allgemein "


#Region " Export von Daten "


#End Region

#Region " History "

#End Region

#End Region

#Region "Other"


#End Region

End Class
