''' <summary>Erster Start mit neuem Benutzer in der Übersicht und die Durchschnittswerte der Übersicht.</summary>
Public Class StartTests

    <Fact>
    Public Sub Erster_Start_zeigt_neuen_Benutzer_in_der_Übersicht()
        Dim Hauptfenster As Form1 = Programm_starten()
        Assert.Empty(Hauptfenster.Benutzer_einlesen().Rows)
        Benutzer_anlegen("Erika", Geburtsdatum:=Date.Today.AddYears(-40).AddDays(-1), Groesse:="180", Gewicht:="81")
        Hauptfenster.Benutzer_laden()

        Assert.Equal("Erika", Class_Daten.UserName)
        Assert.Equal("Erika", Class_Labels_erstellen.lbl_Persönliche_Werte(0).Text)
        Assert.Equal("40 Jahre", Class_Labels_erstellen.lbl_Persönliche_Werte(6).Text)
        ' 81 kg bei 1,80 m ergeben einen BMI von 25
        Assert.Equal("25,00", Class_Labels_erstellen.lbl_Persönliche_Werte(9).Text)
        Assert.Equal("Normal bis niedrig", Hauptfenster.lblBMI_Erklärung.Text)

        ' Geburtstag erst morgen; Größe und Zielwerte ohne Angabe: kein BMI, die Zielwerte der Vorgabe.
        Sql_ausführen("UPDATE Diabetes_Persoenliche_Daten_Tabelle SET Geburtsdatum = ?, Groesse = NULL, Zielwert_1 = NULL, Zielwert_3 = NULL", Date.Today.AddYears(-40).AddDays(1).ToString("yyyy-MM-dd"))
        Bedienen(Of Nur_Meldungen)(Sub() Hauptfenster.Benutzer_laden())
        Assert.Equal("39 Jahre", Class_Labels_erstellen.lbl_Persönliche_Werte(6).Text)
        Assert.Equal("", Class_Labels_erstellen.lbl_Persönliche_Werte(9).Text)
        Assert.Equal({80, 120, 180}, Class_Daten.intZielwert)

        ' Scheitert ein späterer Schritt (Gewicht nur ein Komma), bleibt vom neuen Benutzer nichts gespeichert.
        Bedienen(Of Nur_Meldungen)(Sub() Benutzer_anlegen("Max", Gewicht:=","))
        Assert.Empty(Sql_ausführen("Select ID from Diabetes_Persoenliche_Daten_Tabelle where BenutzerLoginName = 'Max'").Rows)
    End Sub

    <Fact>
    Public Sub Durchschnittswerte_aus_bekannten_Werten()
        Angemeldet("Max")
        Dim Heute As Date = Date.Today
        ' 7 Tage: 100 und 140; 30 Tage zusätzlich 120; gesamt zusätzlich 200 vor 100 Tagen
        Werte_eintragen(Heute, "08:00", 100, Heute.AddDays(-2), "12:00", 140, Heute.AddDays(-20), "18:00", 120, Heute.AddDays(-100), "08:00", 200)
        Sql_ausführen("INSERT INTO Diabetes_Blutdruck_Tabelle (BenutzerLoginName, Datum, Blutdruck_1, Blutdruck_2) VALUES ('Max', ?, 120, 80), ('Max', ?, 140, 90)", Heute.ToString("yyyy-MM-dd"), Heute.ToString("yyyy-MM-dd"))
        Class_DB_Connection.Durchschnittswerte()

        Dim Wert = Function(i As Integer) Class_Labels_erstellen.lbl_Durchschnittswerte_Information(i).Text
        Assert.Equal(Format((120 + 46.7) / 28.7, "0.0") & " %", Wert(0))
        Assert.Equal("120 mg/dl", Wert(1))
        Assert.Equal("120 mg/dl", Wert(2))
        Assert.Equal("140 mg/dl", Wert(3))
        ' Zielwert_2 120: Band 104..138 trifft 120 von 100, 140, 120
        Assert.Equal("33 %", Wert(4))
        Assert.Equal("130/85", Wert(5))
        Assert.Equal("", Wert(6))
    End Sub

End Class
