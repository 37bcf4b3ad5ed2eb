#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

#Region "Imports Statements"

Imports System
Imports System.Xml.XPath
Imports System.Security.Cryptography

Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Microsoft.Win32

Imports Simplicit.Net.Lzo

#End Region


Partial Public Class frmSARTCards
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
