Imports System.Threading
Imports Interaction_.TESTAPI
Imports Office = Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Disable Warning BC42345 ' Methoden-, Operator-, Ereignis- oder Eigenschaftenaufruf wird aus einem unsicheren Delegat- oder Multicastdelegatenkontext markiert, der kein GUI-Kontext ist. ArgumentException kann auftreten, wenn der Aufruf auf einem anderen Thread ausgeführt wird.
#Disable Warning BC42344 ' Es wird angenommen, dass der Methoden-, Operator-, Ereignis- oder Eigenschaftsaufruf widersprüchlich markierte Kontexte enthält. ArgumentException kann auftreten, wenn der Aufruf auf einem anderen Thread ausgeführt wird.
#Enable Warning BC42344 ' Es wird angenommen, dass der Methoden-, Operator-, Ereignis- oder Eigenschaftsaufruf widersprüchlich markierte Kontexte enthält. ArgumentException kann auftreten, wenn der Aufruf auf einem anderen Thread ausgeführt wird.
#Enable Warning BC42345 ' Methoden-, Operator-, Ereignis- oder Eigenschaftenaufruf wird aus einem unsicheren Delegat- oder Multicastdelegatenkontext markiert, der kein GUI-Kontext ist. ArgumentException kann auftreten, wenn der Aufruf auf einem anderen Thread ausgeführt wird.
#Disable Warning BC42105 ' Funktionswert erreicht das Ende der Funktion nicht. 
#Disable Warning BC42105 ' Funktionswert erreicht das Ende der Funktion nicht. 
#Disable Warning BC42105 ' Funktionswert erreicht das Ende der Funktion nicht. 
#Disable Warning BC42105 ' Funktionswert erreicht das Ende der Funktion nicht. 
#Disable Warning BC42105 ' Funktionswert erreicht das Ende der Funktion nicht. 
#Disable Warning BC42105 ' Funktionswert erreicht das Ende der Funktion nicht. 

#Region " Component Designer generated code "

#End Region

#Region " Allgemein "


#Region " Export von Daten "


#End Region

#Region " History "

#End Region

#End Region

End Class
