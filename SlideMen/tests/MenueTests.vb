''' <summary>Die Menüfunktionen Tab_1 bis Tab_6 und ihre Dialoge: Eintragen, Datenaustausch, Benutzer, Arzt, Extras, Favoriten.</summary>
Public Class MenueTests

    ''' <summary>
    ''' Counts one user's rows in a table. The user goes in as a parameter, while the table name is
    ''' placed into the SQL text.
    ''' </summary>
    Private Shared Function Anzahl(ByVal strTabelle As String, Optional ByVal Benutzer As String = "Erika") As Long
        Return CLng(Sql_ausführen("Select count(*) from " & strTabelle & " where BenutzerLoginName = ?", Benutzer).Rows(0)(0))
    End Function

    <Fact>
    Public Sub Laborwerte_und_Sonstiges_landen_in_ihren_Tabellen()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        ' Only fields 0 (HbA1c), 5 (HDL) and 6 (LDL) are filled.
        Dim Labor As New frmLaborwerte(False)
        Labor.dtpDatum.Value = #5/2/2024#
        Labor.txtWerte(0).Text = "6,8"
        Labor.txtWerte(5).Text = "55"
        Labor.txtWerte(6).Text = "130,5"
        Assert.True(Labor.Speichern())
        Dim Hba1c As DataRow = Sql_ausführen("Select Datum, Hba1c from Diabetes_Hba1c_Tabelle").Rows(0)
        Assert.Equal(#5/2/2024#, CDate(Hba1c(0)))
        Assert.Equal(6.8, CDbl(Hba1c(1)))
        ' HDL und LDL in einer Zeile, leere Felder fügen nichts ein
        Dim HDL_LDL As DataRow = Sql_ausführen("Select HDL, LDL from Diabetes_HDL_LDL_Tabelle where BenutzerLoginName = 'Erika'").Rows(0)
        Assert.Equal({55.0, 130.5}, {CDbl(HDL_LDL(0)), CDbl(HDL_LDL(1))})
        ' The empty Fructosamin field adds no row.
        Assert.Equal(0, Anzahl("Diabetes_Fructosamin_Tabelle"))
        Hauptfenster.Diagramme_aktualisieren()
        ' After Diagramme_aktualisieren, the first overview label shows the new HbA1c with "%".
        Assert.Equal("6,8 %", Class_Labels_erstellen.lbl_Laborwerte_Werte(0).Text)

        ' Blutdruck ohne diastolischen Wert wird gelb markiert und nicht gespeichert; der Puls darf fehlen.
        Dim Sonstiges As New frmLaborwerte(True)
        Sonstiges.txtWerte(0).Text = "72,5"
        Sonstiges.txtWerte(1).Text = "135"
        Dim Ergebnis As Boolean = True
        ' Speichern shows a message in this case, which Bedienen(Of Nur_Meldungen) handles while
        ' the call runs.
        Bedienen(Of Nur_Meldungen)(Sub() Ergebnis = Sonstiges.Speichern())
        Assert.False(Ergebnis)
        ' Only the missing diastolic field, index 2, turns yellow. The empty pulse field, index 3,
        ' stays white.
        Assert.Equal(Color.Yellow, Sonstiges.txtWerte(2).BackColor)
        Assert.Equal(Color.White, Sonstiges.txtWerte(3).BackColor)
        Assert.Equal(0, Anzahl("Diabetes_Blutdruck_Tabelle"))
        Sonstiges.txtWerte(2).Text = "85"
        Assert.True(Sonstiges.Speichern())
        Dim Blutdruck As DataRow = Sql_ausführen("Select Blutdruck_1, Blutdruck_2, Puls from Diabetes_Blutdruck_Tabelle").Rows(0)
        ' The empty pulse reads back as empty text.
        Assert.Equal({"135", "85", ""}, {Blutdruck(0).ToString, Blutdruck(1).ToString, Blutdruck(2).ToString})
        ' Benutzer_anlegen hat 81 kg eingetragen, dazu kommt 72,5 kg
        Assert.Equal(72.5, CDbl(Sql_ausführen("Select Gewicht from Diabetes_Gewichts_Tabelle order by ID desc").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Blutzucker_nacheinander_hinzufügen()
        Angemeldet("Erika")
        Dim Eingabe As New BZ_Wert_eingeben
        Eingabe.Show()
        Eingabe.txtBzWert.Text = "110"
        ' Getippt, also keiner der Listeneinträge (so bleibt SelectedIndex -1).
        Eingabe.ComboBox5.Text = "3,7"
        Eingabe.Daten_speichern()
        ' Der zweite Wert ohne BE übernimmt nichts vom ersten.
        Eingabe.txtBzWert.Text = "130"
        Eingabe.Daten_speichern()
        Eingabe.Close()
        ' Each row becomes "Blutzucker BE" in ID order.
        Dim Werte = Sql_ausführen("Select Blutzucker, BE from Diabetes_Werte_Tabelle order by ID").Rows.Cast(Of DataRow).Select(Function(Z) Z(0) & " " & Z(1))
        ' The second value, saved without BE, gets 0.
        Assert.Equal({"110 3,7", "130 0"}, Werte.ToArray())
    End Sub

    <Fact>
    Public Sub Langer_Text_wird_auf_allen_Seiten_vollständig_gedruckt()
        Dim Hauptfenster As Form1 = Programm_starten()
        ' The output goes through pdftotext and then gets parsed.
        Dim Ausgabe As String = Gedrucktes_PDF(Sub() Hauptfenster.Text_drucken(String.Join(vbCrLf, Enumerable.Range(1, 100).Select(Function(i) "Zeile " & i))), "pdftotext")
        Dim Gedruckt = Text.RegularExpressions.Regex.Matches(Ausgabe, "Zeile (\d+)").Cast(Of Text.RegularExpressions.Match).Select(Function(M) CInt(M.Groups(1).Value))
        ' The numbers must be exactly 1 to 100 in order, so no line may be lost or doubled
        ' anywhere in the output.
        Assert.Equal(Enumerable.Range(1, 100), Gedruckt)
    End Sub

    <Fact>
    Public Sub Datensicherung_und_Wiederherstellung()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Class_Daten.strSicherungsPfad = Path.Combine(Path.GetDirectoryName(Datenbank), "Sicherung")
        Directory.CreateDirectory(Class_Daten.strSicherungsPfad)
        ' Restoring (False) from an empty backup folder throws FileNotFoundException.
        Assert.Throws(Of FileNotFoundException)(Sub() Hauptfenster.Datenbank_kopieren(False))

        Werte_eintragen(Date.Today, "08:00", 110)
        ' True writes the database into the backup folder as Diabetes.mdb.
        Hauptfenster.Datenbank_kopieren(True)
        Assert.True(File.Exists(Path.Combine(Class_Daten.strSicherungsPfad, "Diabetes.mdb")))
        Werte_eintragen(Date.Today, "12:00", 180)
        Assert.Equal(2, Anzahl("Diabetes_Werte_Tabelle"))
        ' The restore brings back the copied state and drops the 12:00 row added after the backup:
        ' the count goes from 2 to 1.
        Hauptfenster.Datenbank_kopieren(False)
        Assert.Equal(1, Anzahl("Diabetes_Werte_Tabelle"))
    End Sub

    <Fact>
    Public Sub CSV_Export_und_Import_ergeben_dieselben_Werte()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Werte_eintragen(#5/2/2024#, "07:30", 110, #5/3/2024#, "12:15", 145)
        Dim Datei As String = Path.Combine(Path.GetDirectoryName(Datenbank), "Tagebuch.csv")
        Hauptfenster.CSV_exportieren(Datei)
        ' The header has ten semicolon-separated columns.
        Assert.Equal("Datum;Uhrzeit;Messwert;Einheit;Temperaturwarnung;Außerhalb Zielbereich;Sonstiges;Vor Mahlzeit;Nach Mahlzeit;Kontrolle", File.ReadAllLines(Datei)(0))

        ' Lesen turns date, time and value of each row, ordered by date, into one string, so the
        ' states before and after can be compared directly.
        Dim Lesen As Func(Of String) = Function() String.Join("|", Sql_ausführen("Select Datum, Uhrzeit, Blutzucker from Diabetes_Werte_Tabelle order by Datum").Rows.Cast(Of DataRow).Select(Function(Z) String.Join(" ", Z.ItemArray)))
        Dim Vorher As String = Lesen()
        Sql_ausführen("DELETE FROM Diabetes_Werte_Tabelle")
        ' The import message reports how many rows were added.
        Assert.Contains("2 Datensätze hinzugefügt", Hauptfenster.CSV_importieren(Datei))
        Assert.Equal(Vorher, Lesen())

        ' Eine Datei ohne Kopfzeile lehnt BZ_IMPORT mit einer Warnung ab; danach keine Statusmeldung.
        File.WriteAllText(Datei, "02.05.2024;07:30;110;mg/dl;;;;;;")
        Dim Meldung As String = Nothing
        Bedienen(Of Nur_Meldungen)(Sub() Meldung = Hauptfenster.CSV_importieren(Datei))
        Assert.Equal("", Meldung)
    End Sub

    <Fact>
    Public Sub Benutzer_wechseln_bearbeiten_und_entfernen()
        Dim Hauptfenster As Form1 = Angemeldet("Erika", "geheim")
        Benutzer_anlegen("Max", Geburtsdatum:=#11/25/1980#)
        ' After Max is created, Benutzer_laden makes Max the current user.
        Hauptfenster.Benutzer_laden()
        Assert.Equal("Max", Class_Daten.UserName)

        ' Tab_3_Button1 opens frmBenutzer_wechseln. Bedienen returns True once the handler has run
        ' on it.
        Assert.True(Bedienen(Of frmBenutzer_wechseln)(Sub() Auslösen(Hauptfenster.Tab_3_Button1), _
                                                      Sub(Anmeldung)
                                                          Anmeldung.cmbBenutzer.SelectedItem = "Erika"
                                                          ' Ein falsches Passwort wird abgewiesen, die Anmeldung bleibt offen.
                                                          Anmeldung.txtPasswort.Text = "falsch"
                                                          Bedienen(Of Nur_Meldungen)(Sub() Auslösen(Anmeldung.btnAnmelden))
                                                          Assert.Equal("Max", Class_Daten.UserName)
                                                          Anmeldung.txtPasswort.Text = "geheim"
                                                          Auslösen(Anmeldung.btnAnmelden)
                                                      End Sub))
        ' The right password switches the current user to Erika.
        Assert.Equal("Erika", Class_Daten.UserName)

        Dim Gezeigt As String = ""
        Assert.True(Bedienen(Of frmNeuerBenutzer)(Sub() Auslösen(Hauptfenster.Tab_3_Button3), _
                                                  Sub(Bearbeiten)
                                                      ' The edit dialog opens with Erika's stored name,
                                                      ' last name and year.
                                                      Gezeigt = Bearbeiten.txtBenutzername.Text & " " & Bearbeiten.txtNachname.Text & " " & Bearbeiten.ComboBox5.Text
                                                      Bearbeiten.txtNachname.Text = "Beispiel"
                                                      Bearbeiten.txthab1c.Text = "7,1"
                                                      Bearbeiten.Neuen_Benutzer_speichern()
                                                  End Sub))
        Assert.Equal("Erika Muster 1980", Gezeigt)
        ' Saving resets the shared Benutzer_bearbeiten flag.
        Assert.False(frmNeuerBenutzer.Benutzer_bearbeiten)
        Dim Person As DataTable = Sql_ausführen("Select Benutzer_Nachname, Benutzerpasswort from Diabetes_Persoenliche_Daten_Tabelle where BenutzerLoginName = 'Erika'")
        ' Gespeichert ist ein gesalzener Hash, kein MD5 des Passworts.
        Assert.Equal("Beispiel", Person.Rows(0)(0).ToString)
        Assert.NotEqual(Class_Daten.MD5FileHash("geheim"), Person.Rows(0)(1).ToString)
        ' Editing updated the existing rows: one person row and one row each in settings, HbA1c
        ' and weight.
        Assert.Equal(1, Person.Rows.Count)
        Assert.Equal(1, Anzahl("Diabetes_Einstellungen_Tabelle"))
        Assert.Equal(1, Anzahl("Diabetes_Hba1c_Tabelle"))
        Assert.Equal(1, Anzahl("Diabetes_Gewichts_Tabelle"))

        ' Removing Erika clears her rows in all four tables. Max's settings stay, and arrBenutzer
        ' then holds only "max" in lower case.
        Hauptfenster.Benutzer_entfernen("Erika")
        For Each strTabelle As String In {"Diabetes_Persoenliche_Daten_Tabelle", "Diabetes_Einstellungen_Tabelle", "Diabetes_Hba1c_Tabelle", "Diabetes_Gewichts_Tabelle"}
            Assert.Equal(0, Anzahl(strTabelle))
        Next
        Assert.Equal(1, Anzahl("Diabetes_Einstellungen_Tabelle", "Max"))
        Assert.Equal({"max"}, Class_Daten.arrBenutzer)
        ' Ohne gespeichertes Passwort braucht die Anmeldung keins.
        Assert.True(Bedienen(Of frmBenutzer_wechseln)(Sub() Auslösen(Hauptfenster.Tab_3_Button1), Sub(Anmeldung) Auslösen(Anmeldung.btnAnmelden)))
        Assert.Equal("Max", Class_Daten.UserName)
    End Sub

    <Fact>
    Public Sub Arzttermin_hinzufügen_und_erledigen()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Termine As New frmTermine
        ' Indices 0, 1, 4, 9 and 22 are checked, so the list has at least 23 entries.
        Assert.Equal({"Keine Erinnerung", "5 Minuten vorher", "1 Stunde vorher", "2 Tage vorher", "180 Tage vorher"}, _
                     {0, 1, 4, 9, 22}.Select(Function(i) Termine.cboErinnerung.Items(i).ToString))
        Termine.dtpDatum.Value = Date.Today.AddDays(3)
        Termine.dtpUhrzeit.Value = Date.Today.AddHours(9.5)
        ' Index 9 is "2 Tage vorher". The Erinnerung column stores that index, 9, not a duration.
        Termine.cboErinnerung.SelectedIndex = 9
        Termine.txtBezeichnung.Text = "Hausarzt"
        Assert.True(Termine.Termin_hinzufügen())
        Dim Termin As DataRow = Sql_ausführen("Select Datum_Beginn, Uhrzeit_Beginn, Erinnerung, Status, Bezeichnung from Diabetes_Termine_Tabelle").Rows(0)
        Assert.Equal(Date.Today.AddDays(3), CDate(Termin(0)))
        Assert.Equal({"09:30", "9", "Offen", "Hausarzt"}, Termin.ItemArray.Skip(1).Select(Function(Wert) Wert.ToString))
        Class_DB_Connection.Termine_laden()
        ' Termine_zum_Überwachen holds the same reminder index in column 3 of the loaded row.
        Assert.Equal(9, CInt(Class_Daten.Termine_zum_Überwachen(0, 3)))

        Termine.Show()
        ' Termin_erledigt acts on the row of the current cell.
        Termine.dgvTermine.CurrentCell = Termine.dgvTermine.Rows(0).Cells("Bezeichnung")
        Termine.Termin_erledigt()
        Termine.Close()
        Assert.Equal("Erledigt", Sql_ausführen("Select Status from Diabetes_Termine_Tabelle").Rows(0)(0))
        Class_DB_Connection.Termine_laden()
        ' With no open appointment left, reloading leaves the timer off.
        Assert.False(Hauptfenster.TimerTerminüberwachung.Enabled)
    End Sub

    <Fact>
    Public Sub Einstellungen_speichern_und_Favorit_ausführen()
        Dim Hauptfenster As Form1 = Angemeldet("Erika")
        Dim Einstellungen As New frmEinstellungen
        ' A fresh settings form shows "Leer" for the second favourite.
        Assert.Equal("Leer", Einstellungen.cboFavorit2.Text)
        Einstellungen.cboMaßeinheit.SelectedItem = "mmol/l"
        Einstellungen.cboFavorit2.SelectedItem = "Arzttermine anzeigen"
        ' Start bar index 3 selects page 3 of TabControl2.
        Einstellungen.cboStartleiste.SelectedIndex = 3
        Einstellungen.txtSMTPHost.Text = "127.0.0.1"
        Einstellungen.Speichern()

        Assert.Equal("mmol/l", Class_Daten.strMaßeinheit)
        Assert.Equal("127.0.0.1", Class_Daten.SMTP_HostName)
        Assert.Equal({"Leer", "Arzttermine anzeigen"}, {Class_Daten.strButtonEigen(0), Class_Daten.strButtonEigen(1)})
        ' Favourite 2 is placed on Tab_6_Button2 with the short caption "Arzttermine".
        Assert.Equal("Arzttermine", Hauptfenster.Tab_6_Button2.Text)
        Assert.Equal(3, Hauptfenster.TabControl2.SelectedIndex)
        ' A new settings form reads back the saved favourite.
        Assert.Equal("Arzttermine anzeigen", New frmEinstellungen().cboFavorit2.Text)

        ' Clicking the favourite button opens frmTermine.
        Assert.True(Bedienen(Of frmTermine)(Sub() Auslösen(Hauptfenster.Tab_6_Button2)))
    End Sub

    <Fact>
    Public Sub Lebensmittel_anlegen_ändern_und_BE_berechnen()
        Angemeldet("Erika")
        Dim Tabelle As New frmBE_Tabelle
        ' Lebensmittel_Dialog(False) opens an empty entry. Lebensmittel_Dialog(True) opens the
        ' food in the current row for editing.
        Dim Neu As frmNeuesLebensmittel = Tabelle.Lebensmittel_Dialog(False)
        Neu.txtProduktnameNeu.Text = "Brötchen"
        Neu.txtHerstellernameNeu.Text = "Bäckerei"
        Neu.cboProduktartNeu.SelectedItem = "Brot oder Brötchen"
        For Each Feld As TextBox In {Neu.txtFettNeu, Neu.txtEiweißNeu, Neu.txtKohlenhydrateNeu, Neu.txtkcalNeu, Neu.txtkjNeu}
            Feld.Text = "48"
        Next
        ' Nur ein Komma ist keine Angabe: das Feld wird markiert, nichts gespeichert, kcal bleibt.
        Neu.txtFettNeu.Text = ","
        Neu.txtkjNeu.Text = ","
        ' Leaving the kJ field with only "," keeps kcal at 48.
        Auslösen(Neu.txtkjNeu, "OnLostFocus")
        Bedienen(Of Nur_Meldungen)(Sub() Neu.neues_lebensmittel_prüfung())
        Assert.Equal({Color.Yellow, Color.Yellow, Color.White}, {Neu.txtFettNeu.BackColor, Neu.txtkjNeu.BackColor, Neu.txtkcalNeu.BackColor})
        Assert.Equal("48", Neu.txtkcalNeu.Text)
        Assert.Empty(Sql_ausführen("Select ID from Diabetes_Nährwerttabelle").Rows)
        Neu.txtFettNeu.Text = "48"
        Neu.txtkjNeu.Text = "48"
        ' With every field numeric, the check saves the food.
        Bedienen(Of Nur_Meldungen)(Sub() Neu.neues_lebensmittel_prüfung())
        Tabelle.Lebensmittel_anzeigen()
        Tabelle.Show()
        Tabelle.dgvNährwerte.CurrentCell = Tabelle.dgvNährwerte.Rows(0).Cells("Produkt")

        Dim Ändern As frmNeuesLebensmittel = Tabelle.Lebensmittel_Dialog(True)
        ' The edit dialog sets the shared Update_Lebensmittel flag.
        Assert.True(frmNeuesLebensmittel.Update_Lebensmittel)
        Assert.Equal({"Brötchen", "Brot oder Brötchen", "48"}, {Ändern.txtProduktnameNeu.Text, Ändern.cboProduktartNeu.Text, Ändern.txtKohlenhydrateNeu.Text})
        Ändern.txtKohlenhydrateNeu.Text = "60"
        Bedienen(Of Nur_Meldungen)(Sub() Ändern.neues_lebensmittel_prüfung())
        ' The shared flag is reset, so later dialogs open as new entries again.
        frmNeuesLebensmittel.Update_Lebensmittel = False
        Dim Lebensmittel As DataTable = Sql_ausführen("Select Produkt, Kohlenhydrate from Diabetes_Nährwerttabelle")
        Assert.Equal(1, Lebensmittel.Rows.Count)
        ' Editing changed the single row instead of adding a second one.
        Assert.Equal(60.0, CDbl(Lebensmittel.Rows(0)(1)))

        ' 60 g Kohlenhydrate je 100 g: 50 g ergeben 30 g, also 2,5 BE
        Tabelle.Lebensmittel_anzeigen()
        Tabelle.dgvNährwerte.CurrentCell = Tabelle.dgvNährwerte.Rows(0).Cells("Produkt")
        ' Assuming 12 g of carbohydrate per BE, the 30 g from 50 g divide to 30 / 12 = 2,5.
        Tabelle.txtGramm.Text = "50"
        Assert.Equal("2,5 BE", Tabelle.lblBE.Text)
        ' Non-numeric grams turn the field yellow.
        Tabelle.txtGramm.Text = "x"
        Assert.Equal(Color.Yellow, Tabelle.txtGramm.BackColor)
        Tabelle.Close()
    End Sub

End Class
