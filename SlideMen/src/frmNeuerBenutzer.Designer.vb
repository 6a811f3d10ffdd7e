Partial Class frmNeuerBenutzer
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang der Basisklasse
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNachname As System.Windows.Forms.TextBox
    Friend WithEvents txtVorname As System.Windows.Forms.TextBox
    Friend WithEvents txtBenutzername As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInsulin3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxInsulin2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxInsulin1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxGroesse As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxGewicht As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBlutdruck_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBlutdruck_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGesamtCholesterin As System.Windows.Forms.TextBox
    Friend WithEvents txtTabletten As System.Windows.Forms.TextBox
    Friend WithEvents txtZielwert As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txthab1c As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTabletten_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpasswort_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtpasswort_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTabletten_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNeuerBenutzer))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.txtBenutzername = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNachname = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtVorname = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.txthab1c = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtGesamtCholesterin = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBlutdruck_2 = New System.Windows.Forms.TextBox
        Me.txtBlutdruck_1 = New System.Windows.Forms.TextBox
        Me.txtZielwert = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtTabletten = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ComboBoxInsulin3 = New System.Windows.Forms.ComboBox
        Me.ComboBoxInsulin2 = New System.Windows.Forms.ComboBox
        Me.ComboBoxInsulin1 = New System.Windows.Forms.ComboBox
        Me.ComboBoxGroesse = New System.Windows.Forms.ComboBox
        Me.ComboBoxGewicht = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtTabletten_3 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtpasswort_2 = New System.Windows.Forms.TextBox
        Me.txtpasswort_1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTabletten_2 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Weibliche Person", "Männliche Person"})
        Me.ComboBox1.Location = New System.Drawing.Point(128, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(224, 24)
        Me.ComboBox1.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Items.AddRange(New Object() {"Diabetes Typ-1", "Diabetes Typ-2"})
        Me.ComboBox2.Location = New System.Drawing.Point(128, 37)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(224, 24)
        Me.ComboBox2.TabIndex = 1
        '
        'txtBenutzername
        '
        Me.txtBenutzername.Location = New System.Drawing.Point(128, 120)
        Me.txtBenutzername.Name = "txtBenutzername"
        Me.txtBenutzername.Size = New System.Drawing.Size(224, 22)
        Me.txtBenutzername.TabIndex = 4
        Me.txtBenutzername.Text = ""
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 24)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Benutzername:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Geschlecht:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNachname
        '
        Me.txtNachname.Location = New System.Drawing.Point(128, 93)
        Me.txtNachname.Name = "txtNachname"
        Me.txtNachname.Size = New System.Drawing.Size(224, 22)
        Me.txtNachname.TabIndex = 3
        Me.txtNachname.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nachname:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Vorname:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVorname
        '
        Me.txtVorname.Location = New System.Drawing.Point(128, 66)
        Me.txtVorname.Name = "txtVorname"
        Me.txtVorname.Size = New System.Drawing.Size(224, 22)
        Me.txtVorname.TabIndex = 2
        Me.txtVorname.Text = ""
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(8, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 24)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Diabetes-Typ:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Items.AddRange(New Object() {"1900", "1901", "1902", "1903", "1904", "1905", "1906", "1907", "1908", "1909", "1910", "1911", "1912", "1913", "1914", "1915", "1916", "1917", "1918", "1919", "1920", "1921", "1922", "1923", "1924", "1925", "1926", "1927", "1928", "1929", "1930", "1931", "1932", "1933", "1934", "1935", "1936", "1937", "1938", "1939", "1940", "1941", "1942", "1943", "1944", "1945", "1946", "1947", "1948", "1949", "1950", "1951", "1952", "1953", "1954", "1955", "1956", "1957", "1958", "1959", "1960", "1961", "1962", "1963", "1964", "1965", "1966", "1967", "1968", "1969", "1970", "1971", "1972", "1973", "1974", "1975", "1976", "1977", "1978", "1979", "1980", "1981", "1982", "1983", "1984", "1985", "1986", "1987", "1988", "1989", "1990", "1991", "1992", "1993", "1994", "1995", "1996", "1997", "1998", "1999", "2000", "2001", "2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020"})
        Me.ComboBox5.Location = New System.Drawing.Point(272, 227)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox5.TabIndex = 9
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboBox4.Location = New System.Drawing.Point(216, 227)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(56, 24)
        Me.ComboBox4.TabIndex = 8
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.ComboBox3.Location = New System.Drawing.Point(160, 227)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(56, 24)
        Me.ComboBox3.TabIndex = 7
        '
        'txthab1c
        '
        Me.txthab1c.Location = New System.Drawing.Point(160, 509)
        Me.txthab1c.MaxLength = 4
        Me.txthab1c.Name = "txthab1c"
        Me.txthab1c.Size = New System.Drawing.Size(192, 22)
        Me.txthab1c.TabIndex = 19
        Me.txthab1c.Text = ""
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(8, 508)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(136, 22)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Letzter HbA1c:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGesamtCholesterin
        '
        Me.txtGesamtCholesterin.Location = New System.Drawing.Point(160, 563)
        Me.txtGesamtCholesterin.MaxLength = 3
        Me.txtGesamtCholesterin.Name = "txtGesamtCholesterin"
        Me.txtGesamtCholesterin.Size = New System.Drawing.Size(192, 22)
        Me.txtGesamtCholesterin.TabIndex = 22
        Me.txtGesamtCholesterin.Text = ""
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(8, 564)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 22)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Gesamtcholesterin:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(240, 536)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 24)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "ZU"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBlutdruck_2
        '
        Me.txtBlutdruck_2.Location = New System.Drawing.Point(280, 536)
        Me.txtBlutdruck_2.MaxLength = 3
        Me.txtBlutdruck_2.Name = "txtBlutdruck_2"
        Me.txtBlutdruck_2.Size = New System.Drawing.Size(72, 22)
        Me.txtBlutdruck_2.TabIndex = 21
        Me.txtBlutdruck_2.Text = ""
        '
        'txtBlutdruck_1
        '
        Me.txtBlutdruck_1.Location = New System.Drawing.Point(160, 536)
        Me.txtBlutdruck_1.MaxLength = 3
        Me.txtBlutdruck_1.Name = "txtBlutdruck_1"
        Me.txtBlutdruck_1.Size = New System.Drawing.Size(72, 22)
        Me.txtBlutdruck_1.TabIndex = 20
        Me.txtBlutdruck_1.Text = ""
        '
        'txtZielwert
        '
        Me.txtZielwert.Location = New System.Drawing.Point(160, 482)
        Me.txtZielwert.MaxLength = 3
        Me.txtZielwert.Name = "txtZielwert"
        Me.txtZielwert.Size = New System.Drawing.Size(192, 22)
        Me.txtZielwert.TabIndex = 18
        Me.txtZielwert.Text = "120"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 536)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 22)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Letzter Blutdruck:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 480)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(152, 22)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Mittlerer Zielwert (BZ):"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTabletten
        '
        Me.txtTabletten.Location = New System.Drawing.Point(160, 401)
        Me.txtTabletten.MaxLength = 50
        Me.txtTabletten.Name = "txtTabletten"
        Me.txtTabletten.Size = New System.Drawing.Size(192, 22)
        Me.txtTabletten.TabIndex = 15
        Me.txtTabletten.Text = ""
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 396)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 22)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Tabletten-1:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxInsulin3
        '
        Me.ComboBoxInsulin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInsulin3.Location = New System.Drawing.Point(160, 372)
        Me.ComboBoxInsulin3.Name = "ComboBoxInsulin3"
        Me.ComboBoxInsulin3.Size = New System.Drawing.Size(192, 24)
        Me.ComboBoxInsulin3.Sorted = True
        Me.ComboBoxInsulin3.TabIndex = 14
        '
        'ComboBoxInsulin2
        '
        Me.ComboBoxInsulin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInsulin2.Location = New System.Drawing.Point(160, 343)
        Me.ComboBoxInsulin2.Name = "ComboBoxInsulin2"
        Me.ComboBoxInsulin2.Size = New System.Drawing.Size(192, 24)
        Me.ComboBoxInsulin2.Sorted = True
        Me.ComboBoxInsulin2.TabIndex = 13
        '
        'ComboBoxInsulin1
        '
        Me.ComboBoxInsulin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInsulin1.Location = New System.Drawing.Point(160, 314)
        Me.ComboBoxInsulin1.Name = "ComboBoxInsulin1"
        Me.ComboBoxInsulin1.Size = New System.Drawing.Size(192, 24)
        Me.ComboBoxInsulin1.Sorted = True
        Me.ComboBoxInsulin1.TabIndex = 12
        '
        'ComboBoxGroesse
        '
        Me.ComboBoxGroesse.Items.AddRange(New Object() {"", "100", "101", "102", "103", "104", "105", "106", "107", "108", "109", "110", "111", "112", "113", "114", "115", "116", "117", "118", "119", "120", "121", "122", "123", "124", "125", "126", "127", "128", "129", "130", "131", "132", "133", "134", "135", "136", "137", "138", "139", "140", "141", "142", "143", "144", "145", "146", "147", "148", "149", "150", "151", "152", "153", "154", "155", "156", "157", "158", "159", "160", "161", "162", "163", "164", "165", "166", "167", "168", "169", "170", "171", "172", "173", "174", "175", "176", "177", "178", "179", "180", "181", "182", "183", "184", "185", "186", "187", "188", "189", "190", "191", "192", "193", "194", "195", "196", "197", "198", "199", "200", "201", "202", "203", "204", "205", "206", "207", "208", "209", "210", "211", "212", "213", "214", "215", "216", "217", "218", "219", "220"})
        Me.ComboBoxGroesse.Location = New System.Drawing.Point(160, 256)
        Me.ComboBoxGroesse.Name = "ComboBoxGroesse"
        Me.ComboBoxGroesse.Size = New System.Drawing.Size(192, 24)
        Me.ComboBoxGroesse.TabIndex = 10
        Me.ComboBoxGroesse.Text = "Auswählen/Eingeben"
        '
        'ComboBoxGewicht
        '
        Me.ComboBoxGewicht.Items.AddRange(New Object() {"30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100", "101", "102", "103", "104", "105", "106", "107", "108", "109", "110", "111", "112", "113", "114", "115", "116", "117", "118", "119", "120", "121", "122", "123", "124", "125", "126", "127", "128", "129", "130", "131", "132", "133", "134", "135", "136", "137", "138", "139", "140", "141", "142", "143", "144", "145", "146", "147", "148", "149", "150", "151", "152", "153", "154", "155", "156", "157", "158", "159", "160", "161", "162", "163", "164", "165", "166", "167", "168", "169", "170", "171", "172", "173", "174", "175", "176", "177", "178", "179", "180", "181", "182", "183", "184", "185", "186", "187", "188", "189", "190", "191", "192", "193", "194", "195", "196", "197", "198", "199", "200"})
        Me.ComboBoxGewicht.Location = New System.Drawing.Point(160, 285)
        Me.ComboBoxGewicht.Name = "ComboBoxGewicht"
        Me.ComboBoxGewicht.Size = New System.Drawing.Size(192, 24)
        Me.ComboBoxGewicht.TabIndex = 11
        Me.ComboBoxGewicht.Text = "Auswählen/Eingeben"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 368)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 22)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Sonstiges Insulin:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 340)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 22)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Basal-Insulin:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 312)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 22)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Normal-Insulin:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 284)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 22)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Körpergewicht (kg):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 22)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Körpergröße (cm):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 228)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 22)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Geburtsdatum:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.txtTabletten_3)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.txtpasswort_2)
        Me.Panel2.Controls.Add(Me.txtpasswort_1)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtTabletten_2)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtVorname)
        Me.Panel2.Controls.Add(Me.txtBenutzername)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtNachname)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.ComboBox5)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.txthab1c)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtBlutdruck_2)
        Me.Panel2.Controls.Add(Me.txtBlutdruck_1)
        Me.Panel2.Controls.Add(Me.txtZielwert)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtTabletten)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.ComboBoxInsulin3)
        Me.Panel2.Controls.Add(Me.ComboBoxInsulin2)
        Me.Panel2.Controls.Add(Me.ComboBoxInsulin1)
        Me.Panel2.Controls.Add(Me.ComboBoxGroesse)
        Me.Panel2.Controls.Add(Me.ComboBoxGewicht)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtGesamtCholesterin)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(16, 61)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360, 595)
        Me.Panel2.TabIndex = 21
        '
        'txtTabletten_3
        '
        Me.txtTabletten_3.Location = New System.Drawing.Point(160, 455)
        Me.txtTabletten_3.MaxLength = 50
        Me.txtTabletten_3.Name = "txtTabletten_3"
        Me.txtTabletten_3.Size = New System.Drawing.Size(192, 22)
        Me.txtTabletten_3.TabIndex = 17
        Me.txtTabletten_3.Text = ""
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 452)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 22)
        Me.Label22.TabIndex = 54
        Me.Label22.Text = "Tabletten-3:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtpasswort_2
        '
        Me.txtpasswort_2.Location = New System.Drawing.Point(256, 200)
        Me.txtpasswort_2.MaxLength = 20
        Me.txtpasswort_2.Name = "txtpasswort_2"
        Me.txtpasswort_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpasswort_2.Size = New System.Drawing.Size(96, 22)
        Me.txtpasswort_2.TabIndex = 6
        Me.txtpasswort_2.Text = ""
        '
        'txtpasswort_1
        '
        Me.txtpasswort_1.Location = New System.Drawing.Point(160, 200)
        Me.txtpasswort_1.MaxLength = 20
        Me.txtpasswort_1.Name = "txtpasswort_1"
        Me.txtpasswort_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpasswort_1.Size = New System.Drawing.Size(96, 22)
        Me.txtpasswort_1.TabIndex = 5
        Me.txtpasswort_1.Text = ""
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 200)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 22)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "Passwort/Wdh.:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTabletten_2
        '
        Me.txtTabletten_2.Location = New System.Drawing.Point(160, 428)
        Me.txtTabletten_2.MaxLength = 50
        Me.txtTabletten_2.Name = "txtTabletten_2"
        Me.txtTabletten_2.Size = New System.Drawing.Size(192, 22)
        Me.txtTabletten_2.TabIndex = 16
        Me.txtTabletten_2.Text = ""
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 424)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 22)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Tabletten-2:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Image = CType(resources.GetObject("Label23.Image"), System.Drawing.Image)
        Me.Label23.Location = New System.Drawing.Point(0, 155)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(360, 31)
        Me.Label23.TabIndex = 40
        Me.Label23.Text = "Folgende Angaben können Sie auch später machen"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(24, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(304, 40)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Neuen Benutzer anlegen"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(336, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 40)
        Me.Button4.TabIndex = 37
        Me.Button4.TabStop = False
        Me.Button4.Text = "X"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(16, 664)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(360, 48)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Neue Benutzerdaten speichern"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmNeuerBenutzer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(392, 720)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNeuerBenutzer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SugarBook (c) 2004 Lars Jalvirex"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
