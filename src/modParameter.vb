''' <summary>
''' Holds the quick-menu choices as id and name pairs, and binds a ucComboText's inner combo box to
''' the configured quick-menu items so it shows Text and returns MenuId.
''' </summary>
Module modParameter

    ''' <summary>
    ''' Ids are not contiguous, and "Select Group" appears under both 32 and 117, so a lookup by
    ''' name cannot tell those two apart. The combo set up below binds to myQuickMenuConfig, not to
    ''' this array.
    ''' </summary>
    Public qmenuAvailableItems As ListItem() = ListItem.buildListItems(New Object() {0, "---", 3, "Tasks", 5, "Data", 6, "Setup", 7, "Bluetooth", 8, "WLAN", 13, "New Group", 14, "Animal Counter On/Off", 15, "Search VID In DB", 16, "Search EID In DB", 21, "Set WLAN Protocol", 22, "Configuration", 24, "Set WLAN Mode", 25, "Show Access Points", 26, "Show WLAN Info", 27, "Show Bluetooth Info", 28, "Clear Data", 30, "Clear All Groups", 31, "Clear Last Group", 32, "Select Group", 33, "Clear Task Data", 34, "Clear All Task Data", 35, "Select Task", 41, "Set Read Mode", 43, "Memory Info", 44, "Show Data", 50, "Device Info", 51, "Volume & Vibrator", 52, "Vibrator On/Off", 53, "Display", 55, "Set Volume", 56, "Show Battery Info", 57, "Setup Scale", 58, "Show Firmware Info", 59, "Set Factory Configuration", 60, "Interface Setup", 61, "Set Language", 62, "Set Switch Off Time", 64, "Set Display Colors", 74, "Set Date/Time", 79, "Wireless Sync On/Off", 82, "Reader Settings", 83, "Set RS232 Baudrate", 84, "Set Online Mode", 87, "Online Mode On/Off", 88, "Set Output Format", 94, "Set Scale Type", 95, "Set Scale Interface", 96, "Set Scale Baudrate", 98, "Set Bluetooth Mode", 99, "Set BT Profile", 100, "Start BT Inquiry", 101, "BT Device History", 103, "Set BT Passkey", 115, "Print", 116, "Print All Groups", 117, "Select Group", 118, "Print Last Group", 119, "Search BT printer", 120, "Setup Printer", 121, "Set Printer Type", 122, "Set Printer Interface", 123, "Set Printer Baudrate", 125, "Print Barcode"})

    Public Sub initQuickMenuComboText(ByVal ct As ucComboText)
        With ct
            With .ComboBox1
                .DisplayMember = "Text"
                .ValueMember = "MenuId"
                ' A new BindingContext, set before DataSource, gives this combo its own position
                ' on the list, so selecting in it does not move other bound controls.
                .BindingContext = New BindingContext
                ' Copies the available items into a new list, so later additions to or removals
                ' from the configuration's collection do not reach the combo.
                .DataSource = New List(Of CQuickMenuItem)(myQuickMenuConfig.AvailableMenuItems)
            End With

            .Text = ""
            .itemData = 0
        End With

    End Sub


End Module
