Imports System.Math
Imports System.Threading
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.Drawing.Font
Imports System.Drawing.FontFamily
Imports System.Drawing.Text
Imports System.Drawing.Color
Imports System.Web
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ZalbeRen.Smtp
Imports SoftwareFX.ChartFX.Lite

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Diesen Block nicht mit dem Code-Editor bearbeiten. "

#End Region

End Class
