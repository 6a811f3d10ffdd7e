Imports System.Drawing.Color
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Web
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ZalbeRen.Smtp
Imports SoftwareFX.ChartFX.Lite
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
