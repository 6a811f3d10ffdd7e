Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography

''' <summary>
''' Programmweite Daten des angemeldeten Benutzers und kleine Hilfsfunktionen. Als Module sind die
''' Mitglieder mit und ohne den Präfix Class_Daten erreichbar.
''' </summary>
Public Module Class_Daten

    Public UserName As String
    ''' <summary>Alle Benutzernamen in Kleinschreibung.</summary>
    Public arrBenutzer() As String = New String() {}
    Public TabPageWert As Integer
    Public Tagesprofil_Anzeige As Integer = 1
    ''' <summary>"mg/dl" oder "mmol/l".</summary>
    Public strMaßeinheit As String = "mg/dl"
    Public strButtonEigen(4) As String
    Public intStartButtonLeiste As Integer
    Public intGhostModus As Integer
    Public IntEinblendfunktion As Integer
    Public intBildschirmlupe As Integer
    Public strTerminüberwachung As String
    Public EMailAdresseVorgabe(2) As String
    Public SMTP_HostName As String
    Public SMTP_UserName As String
    Public strSicherungsPfad As String
    Public EMailOutlook As Boolean
    Public intZielwert(2) As Integer
    Public strNormalInsulin As String
    Public strBasalInsulin As String
    Public strSonstigesInsulin As String
    Public Tabletten_1 As String
    Public Tabletten_2 As String
    Public Tabletten_3 As String
    ''' <summary>Je Termin: ID, Datum_Beginn, Uhrzeit_Beginn, Erinnerung.</summary>
    Public Termine_zum_Überwachen(0, 3) As Object
    Public strOSInstallationsPfad As String = Application.StartupPath

    ''' <summary>
    ''' Gespeicherter Wert in mg/dl in der eingestellten Maßeinheit: ganze mg/dl oder mmol/l
    ''' (Wert / 18) mit einer Nachkommastelle.
    ''' </summary>
    Public Function Maßeinheit_prüfen(ByVal Wert As Object) As Double
        If strMaßeinheit = "mmol/l" Then
            Return Math.Round(CDbl(Wert) / 18, 1)
        End If
        Return Math.Round(CDbl(Wert), 0)
    End Function

    ''' <summary>Wert in mmol/l als ganze mg/dl (Wert × 18).</summary>
    Public Function Maßeinheit_Wert_mmol_umwandeln(ByVal Wert As Object) As Integer
        Return CInt(Math.Round(CDbl(Wert) * 18, 0))
    End Function

    ''' <summary>Rundet die Ecken eines Steuerelements über dessen Region ab.</summary>
    Public Sub abrunden(ByVal Steuerelement As Control, ByVal x As Integer, ByVal y As Integer, _
                        ByVal Breite As Integer, ByVal Höhe As Integer, ByVal Radius As Integer)
        Dim d As Integer = Radius * 2
        Dim Pfad As New GraphicsPath
        Pfad.AddArc(x, y, d, d, 180, 90)
        Pfad.AddArc(x + Breite - d, y, d, d, 270, 90)
        Pfad.AddArc(x + Breite - d, y + Höhe - d, d, d, 0, 90)
        Pfad.AddArc(x, y + Höhe - d, d, d, 90, 90)
        Pfad.CloseFigure()
        Steuerelement.Region = New Region(Pfad)
    End Sub

    ''' <summary>Zeichnet den 40 Pixel hohen Farbverlauf (weiß nach schwarz) oben im Formular.</summary>
    Public Sub Kopfleiste_zeichnen(ByVal Formular As Form, ByVal e As PaintEventArgs)
        Dim rect As Rectangle = New Rectangle(0, 0, Formular.Width, 40)
        Using Pinsel As New LinearGradientBrush(rect, Color.White, Color.Black, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(Pinsel, rect)
        End Using
    End Sub

    ''' <summary>MD5-Prüfsumme des Textes als Hex-Zeichenfolge.</summary>
    Public Function MD5FileHash(ByVal Text As String) As String
        Dim Hash As Byte() = MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(Text))
        Return BitConverter.ToString(Hash).Replace("-", "").ToLower()
    End Function

    ''' <summary>
    ''' Gespeicherter Passwort-Hash "Salz:Schlüssel" (Base64, 49 Zeichen): PBKDF2 mit 10000 Runden.
    ''' Ohne Salz wird ein neues zufälliges gezogen; mit dem Salz eines gespeicherten Hashes ergibt
    ''' dasselbe Passwort denselben Text.
    ''' </summary>
    Public Function Passwort_Hash(ByVal Passwort As String, Optional ByVal Salz As Byte() = Nothing) As String
        If Salz Is Nothing Then
            Salz = New Byte(11) {}
            Using Zufall As RandomNumberGenerator = RandomNumberGenerator.Create()
                Zufall.GetBytes(Salz)
            End Using
        End If
        Using Ableitung As New Rfc2898DeriveBytes(Passwort, Salz, 10000)
            Return Convert.ToBase64String(Salz) & ":" & Convert.ToBase64String(Ableitung.GetBytes(24))
        End Using
    End Function

End Module
