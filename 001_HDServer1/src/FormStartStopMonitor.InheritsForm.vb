Imports DundasWinGauge
Imports System.Data.OleDb
Imports System
Imports System.IO.File
Imports MySql.Data.MySqlClient
Imports System.Math
Imports ZedGraph
Imports System.Drawing.Color
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports A = DocumentFormat.OpenXml.Drawing


Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

End Class
