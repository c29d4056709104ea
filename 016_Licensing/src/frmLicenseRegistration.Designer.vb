Partial Class frmLicenseRegistration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicenseRegistration))
        Me.cmbCountry = New System.Windows.Forms.ComboBox
        Me.cmbState = New System.Windows.Forms.ComboBox
        Me.lblRequiredFieldMarker = New System.Windows.Forms.Label
        Me.txtZipCode = New System.Windows.Forms.TextBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblState = New System.Windows.Forms.Label
        Me.lblZipCode = New System.Windows.Forms.Label
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox
        Me.lblPhoneNumber = New System.Windows.Forms.Label
        Me.txtEmailAddress = New System.Windows.Forms.TextBox
        Me.lblEmailAddress = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.lblLastName = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.lblUserRegistrationTitle = New System.Windows.Forms.Label
        Me.frmLicenseRegistration_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.frmLicenseRegistration_ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.UBEdit = New Infragistics.Win.Misc.UltraButton
        Me.UBCancel = New Infragistics.Win.Misc.UltraButton
        CType(Me.frmLicenseRegistration_ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbCountry
        '
        Me.cmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountry.Items.AddRange(New Object() {"AFGHANISTAN", "ÅLAND ISLANDS", "ALBANIA", "ALGERIA", "AMERICAN SAMOA", "ANDORRA", "ANGOLA", "ANGUILLA", "ANTARCTICA", "ANTIGUA AND BARBUDA", _
            "ARGENTINA", "ARMENIA", "ARUBA", "AUSTRALIA", "AUSTRIA", "AZERBAIJAN", "BAHAMAS", "BAHRAIN", "BANGLADESH", "BARBADOS", _
            "BELARUS", "BELGIUM", "BELIZE", "BENIN", "BERMUDA", "BHUTAN", "BOLIVIA", "BOSNIA AND HERZEGOVINA", "BOTSWANA", "BOUVET ISLAND", _
            "BRAZIL", "BRITISH INDIAN OCEAN TERRITORY", "BRUNEI DARUSSALAM", "BULGARIA", "BURKINA FASO", "BURUNDI", "CAMBODIA", "CAMEROON", "CANADA", "CAPE VERDE", _
            "CAYMAN ISLANDS", "CENTRAL AFRICAN REPUBLIC", "CHAD", "CHILE", "CHINA", "CHRISTMAS ISLAND", "COCOS (KEELING) ISLANDS", "COLOMBIA", "COMOROS", "CONGO", _
            "CONGO, THE DEMOCRATIC REPUBLIC OF THE", "COOK ISLANDS", "COSTA RICA", "COTE D'IVOIRE", "CROATIA", "CUBA", "CYPRUS", "CZECH REPUBLIC", "DENMARK", "DJIBOUTI", _
            "DOMINICA", "DOMINICAN REPUBLIC", "ECUADOR", "EGYPT", "EL SALVADOR", "EQUATORIAL GUINEA", "ERITREA", "ESTONIA", "ETHIOPIA", "FALKLAND ISLANDS (MALVINAS)", _
            "FAROE ISLANDS", "FIJI", "FINLAND", "FRANCE", "FRENCH GUIANA", "FRENCH POLYNESIA", "FRENCH SOUTHERN TERRITORIES", "GABON", "GAMBIA", "GEORGIA", _
            "GERMANY", "GHANA", "GIBRALTAR", "GREECE", "GREENLAND", "GRENADA", "GUADELOUPE", "GUAM", "GUATEMALA", "GUERNSEY", _
            "GUINEA", "GUINEA-BISSAU", "GUYANA", "HAITI", "HEARD ISLAND AND MCDONALD ISLANDS", "HOLY SEE (VATICAN CITY STATE)", "HONDURAS", "HONG KONG", "HUNGARY", "ICELAND", _
            "INDIA", "INDONESIA", "IRAN, ISLAMIC REPUBLIC OF", "IRAQ", "IRELAND", "ISLE OF MAN", "ISRAEL", "ITALY", "JAMAICA", "JAPAN", _
            "JERSEY", "JORDAN", "KAZAKHSTAN", "KENYA", "KIRIBATI", "KOREA, DEMOCRATIC PEOPLE'S REPUBLIC OF", "KOREA, REPUBLIC OF", "KUWAIT", "KYRGYZSTAN", "LAO PEOPLE'S DEMOCRATIC REPUBLIC", _
            "LATVIA", "LEBANON", "LESOTHO", "LIBERIA", "LIBYAN ARAB JAMAHIRIYA", "LIECHTENSTEIN", "LITHUANIA", "LUXEMBOURG", "MACAO", "MACEDONIA, THE FORMER YUGOSLAV REPUBLIC OF", _
            "MADAGASCAR", "MALAWI", "MALAYSIA", "MALDIVES", "MALI", "MALTA", "MARSHALL ISLANDS", "MARTINIQUE", "MAURITANIA", "MAURITIUS", _
            "MAYOTTE", "MEXICO", "MICRONESIA, FEDERATED STATES OF", "MOLDOVA, REPUBLIC OF", "MONACO", "MONGOLIA", "MONTENEGRO", "MONTSERRAT", "MOROCCO", "MOZAMBIQUE", _
            "MYANMAR", "NAMIBIA", "NAURU", "NEPAL", "NETHERLANDS", "NETHERLANDS ANTILLES", "NEW CALEDONIA", "NEW ZEALAND", "NICARAGUA", "NIGER", _
            "NIGERIA", "NIUE", "NORFOLK ISLAND", "NORTHERN MARIANA ISLANDS", "NORWAY", "OMAN", "PAKISTAN", "PALAU", "PALESTINIAN TERRITORY, OCCUPIED", "PANAMA", _
            "PAPUA NEW GUINEA", "PARAGUAY", "PERU", "PHILIPPINES", "PITCAIRN", "POLAND", "PORTUGAL", "PUERTO RICO", "QATAR", "REUNION", _
            "ROMANIA", "RUSSIAN FEDERATION", "RWANDA", "SAINT HELENA", "SAINT KITTS AND NEVIS", "SAINT LUCIA", "SAINT PIERRE AND MIQUELON", "SAINT VINCENT AND THE GRENADINES", "SAMOA", "SAN MARINO", _
            "SAO TOME AND PRINCIPE", "SAUDI ARABIA", "SENEGAL", "SERBIA", "SEYCHELLES", "SIERRA LEONE", "SINGAPORE", "SLOVAKIA", "SLOVENIA", "SOLOMON ISLANDS", _
            "SOMALIA", "SOUTH AFRICA", "SOUTH GEORGIA AND THE SOUTH SANDWICH ISLANDS", "SPAIN", "SRI LANKA", "SUDAN", "SURINAME", "SVALBARD AND JAN MAYEN", "SWAZILAND", "SWEDEN", _
            "SWITZERLAND", "SYRIAN ARAB REPUBLIC", "TAIWAN, PROVINCE OF CHINA", "TAJIKISTAN", "TANZANIA, UNITED REPUBLIC OF", "THAILAND", "TIMOR-LESTE", "TOGO", "TOKELAU", "TONGA", _
            "TRINIDAD AND TOBAGO", "TUNISIA", "TURKEY", "TURKMENISTAN", "TURKS AND CAICOS ISLANDS", "TUVALU", "UGANDA", "UKRAINE", "UNITED ARAB EMIRATES", "UNITED KINGDOM", _
            "UNITED STATES", "UNITED STATES MINOR OUTLYING ISLANDS", "URUGUAY", "UZBEKISTAN", "VANUATU", "VENEZUELA", "VIET NAM", "VIRGIN ISLANDS, BRITISH", "VIRGIN ISLANDS, U.S.", "WALLIS AND FUTUNA", _
            "WESTERN SAHARA", "YEMEN", "ZAMBIA", "ZIMBABWE"})
        Me.cmbCountry.Location = New System.Drawing.Point(164, 381)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(298, 24)
        Me.cmbCountry.TabIndex = 18
        '
        'cmbState
        '
        Me.cmbState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Items.AddRange(New Object() {"AL", "AK", "AS", "AZ", "AR", "CA", "CO", "CT", "DE", "DC", _
            "FM", "FL", "GA", "GU", "HI", "ID", "IL", "IN", "IA", "KS", _
            "KY", "LA", "ME", "MH", "MD", "MA", "MI", "MN", "MS", "MO", _
            "MT", "NE", "NV", "NH", "NJ", "NM", "NY", "NC", "ND", "MP", _
            "OH", "OK", "OR", "PW", "PA", "PR", "RI", "SC", "SD", "TN", _
            "TX", "UT", "VT", "VI", "VA", "WA", "WV", "WI", "WY"})
        Me.cmbState.Location = New System.Drawing.Point(164, 350)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(68, 24)
        Me.cmbState.TabIndex = 14
        '
        'lblRequiredFieldMarker
        '
        Me.lblRequiredFieldMarker.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblRequiredFieldMarker.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequiredFieldMarker.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblRequiredFieldMarker.Location = New System.Drawing.Point(167, 88)
        Me.lblRequiredFieldMarker.Name = "lblRequiredFieldMarker"
        Me.lblRequiredFieldMarker.Size = New System.Drawing.Size(249, 18)
        Me.lblRequiredFieldMarker.TabIndex = 1
        Me.lblRequiredFieldMarker.Text = "* = required field"
        Me.lblRequiredFieldMarker.Visible = False
        '
        'txtZipCode
        '
        Me.txtZipCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZipCode.Location = New System.Drawing.Point(336, 350)
        Me.txtZipCode.MaxLength = 10
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(125, 22)
        Me.txtZipCode.TabIndex = 16
        '
        'lblCountry
        '
        Me.lblCountry.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblCountry.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCountry.Location = New System.Drawing.Point(14, 381)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(135, 27)
        Me.lblCountry.TabIndex = 17
        Me.lblCountry.Text = "Country:"
        Me.lblCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblState.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblState.Location = New System.Drawing.Point(14, 350)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(135, 27)
        Me.lblState.TabIndex = 13
        Me.lblState.Text = "State:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZipCode
        '
        Me.lblZipCode.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblZipCode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZipCode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblZipCode.Location = New System.Drawing.Point(239, 346)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.Size = New System.Drawing.Size(96, 28)
        Me.lblZipCode.TabIndex = 15
        Me.lblZipCode.Text = "Zip Code:"
        Me.lblZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCompany
        '
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Location = New System.Drawing.Point(163, 228)
        Me.txtCompany.MaxLength = 50
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(298, 22)
        Me.txtCompany.TabIndex = 7
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblCompanyName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCompanyName.Location = New System.Drawing.Point(14, 225)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(135, 28)
        Me.lblCompanyName.TabIndex = 6
        Me.lblCompanyName.Text = "Company:"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhoneNumber.Location = New System.Drawing.Point(163, 198)
        Me.txtPhoneNumber.MaxLength = 50
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Size = New System.Drawing.Size(298, 22)
        Me.txtPhoneNumber.TabIndex = 20
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblPhoneNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhoneNumber.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPhoneNumber.Location = New System.Drawing.Point(14, 194)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.Size = New System.Drawing.Size(135, 28)
        Me.lblPhoneNumber.TabIndex = 19
        Me.lblPhoneNumber.Text = "Phone Number:"
        Me.lblPhoneNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmailAddress.Location = New System.Drawing.Point(163, 170)
        Me.txtEmailAddress.MaxLength = 50
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(298, 22)
        Me.txtEmailAddress.TabIndex = 22
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblEmailAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailAddress.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblEmailAddress.Location = New System.Drawing.Point(14, 166)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(135, 28)
        Me.lblEmailAddress.TabIndex = 21
        Me.lblEmailAddress.Text = "Email Address:"
        Me.lblEmailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCity
        '
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(163, 318)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(298, 22)
        Me.txtCity.TabIndex = 12
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblCity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCity.Location = New System.Drawing.Point(14, 315)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(135, 28)
        Me.lblCity.TabIndex = 11
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress2
        '
        Me.txtAddress2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress2.Location = New System.Drawing.Point(163, 288)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(298, 22)
        Me.txtAddress2.TabIndex = 10
        '
        'txtAddress1
        '
        Me.txtAddress1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress1.Location = New System.Drawing.Point(163, 258)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(298, 22)
        Me.txtAddress1.TabIndex = 9
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblAddress1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblAddress1.Location = New System.Drawing.Point(14, 256)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(135, 28)
        Me.lblAddress1.TabIndex = 8
        Me.lblAddress1.Text = "Address:"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLastName
        '
        Me.txtLastName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastName.Location = New System.Drawing.Point(163, 140)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(298, 22)
        Me.txtLastName.TabIndex = 5
        '
        'lblLastName
        '
        Me.lblLastName.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblLastName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblLastName.Location = New System.Drawing.Point(14, 136)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(135, 28)
        Me.lblLastName.TabIndex = 4
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirstName
        '
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(163, 110)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(299, 22)
        Me.txtFirstName.TabIndex = 3
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.lblFirstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFirstName.Location = New System.Drawing.Point(14, 106)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(135, 28)
        Me.lblFirstName.TabIndex = 2
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUserRegistrationTitle
        '
        Me.lblUserRegistrationTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserRegistrationTitle.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblUserRegistrationTitle.Location = New System.Drawing.Point(37, 36)
        Me.lblUserRegistrationTitle.Name = "lblUserRegistrationTitle"
        Me.lblUserRegistrationTitle.Size = New System.Drawing.Size(424, 37)
        Me.lblUserRegistrationTitle.TabIndex = 29
        Me.lblUserRegistrationTitle.Text = "Click Edit to update your license registration information."
        Me.lblUserRegistrationTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmLicenseRegistration_ErrorProvider
        '
        Me.frmLicenseRegistration_ErrorProvider.ContainerControl = Me
        '
        'UBEdit
        '
        Me.UBEdit.ButtonStyle = CType(19, Infragistics.Win.UIElementButtonStyle)
        Me.UBEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBEdit.Location = New System.Drawing.Point(163, 438)
        Me.UBEdit.Name = "UBEdit"
        Me.UBEdit.Size = New System.Drawing.Size(130, 35)
        Me.UBEdit.TabIndex = 65
        Me.UBEdit.Text = "Edit"
        '
        'UBCancel
        '
        Me.UBCancel.ButtonStyle = CType(19, Infragistics.Win.UIElementButtonStyle)
        Me.UBCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBCancel.Location = New System.Drawing.Point(331, 438)
        Me.UBCancel.Name = "UBCancel"
        Me.UBCancel.Size = New System.Drawing.Size(130, 35)
        Me.UBCancel.TabIndex = 66
        Me.UBCancel.Text = "Cancel"
        '
        'frmLicenseRegistration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.FromArgb(191, 218, 239)
        Me.ClientSize = New System.Drawing.Size(484, 509)
        Me.Controls.Add(Me.UBCancel)
        Me.Controls.Add(Me.UBEdit)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.cmbCountry)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblZipCode)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.txtEmailAddress)
        Me.Controls.Add(Me.txtPhoneNumber)
        Me.Controls.Add(Me.lblUserRegistrationTitle)
        Me.Controls.Add(Me.lblPhoneNumber)
        Me.Controls.Add(Me.lblEmailAddress)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblRequiredFieldMarker)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.lblCity)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenseRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License Registration"
        CType(Me.frmLicenseRegistration_ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents msgBoxTimer As System.Windows.Forms.Timer
    Friend WithEvents frmLicenseRegistration_ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblZipCode As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents frmLicenseRegistration_ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents lblUserRegistrationTitle As System.Windows.Forms.Label
    Friend WithEvents UBCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBEdit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblRequiredFieldMarker As System.Windows.Forms.Label
End Class
