Imports System
Imports System.Data.OleDb
Imports System.IO.Ports


Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO


Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form


End Class
