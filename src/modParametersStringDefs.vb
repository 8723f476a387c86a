''' <summary>
''' Defines string keys for the reader-settings texts and registers a default English text for each
''' one through set_default_strings_readerSettings. Each key is RS_PREFIX, then a group number for
''' one setting, then in most groups a dot and an index. Index 0 marks the setting's caption.
''' Indices from 2 upward mark the choices the setting offers. The method pairs each key with its
''' text through addStringToCaptionTable, in one fixed sequence of calls. It ends with six keys
''' written as literals that sit outside the RS_PREFIX range.
''' </summary>
Module modParametersStringDefs
    
    ''' <summary>
    ''' Every SK_ key below starts with this prefix, so changing it moves the whole block to another
    ''' key range at once. The six "16.11.x" keys near the end of set_default_strings_readerSettings
    ''' are literals and would not move with it.
    ''' </summary>
    Public Const RS_PREFIX As String = "6."

    ''' <summary>
    ''' Builds "6.51.0". It is the only key in group 51, below the 100-and-up groups that the
    ''' settings use.
    ''' </summary>
    Public Const SK_status_info_getting_device_settings = RS_PREFIX + "51.0"

    ''' <summary>
    ''' Worked example: RS_PREFIX + "100.0" gives "6.100.0" for the caption, and the three choices
    ''' are "6.100.2", "6.100.3" and "6.100.4". No key in this module ends in index 1, so each list
    ''' of choices starts at 2.
    ''' </summary>
    Public Const SK_readmode_caption = RS_PREFIX + "100.0"
    Public Const SK_readmode_single_read = RS_PREFIX + "100.2"
    Public Const SK_readmode_continuous_read = RS_PREFIX + "100.3"
    Public Const SK_readmode_auto = RS_PREFIX + "100.4"

    ''' <summary>
    ''' These two settings, like the one at 130.0, have a caption key and no choice keys, so their
    ''' values are not drawn from a fixed list of texts here.
    ''' </summary>
    Public Const SK_single_read_time_caption = RS_PREFIX + "110.0"
    Public Const SK_continuous_read_time_caption = RS_PREFIX + "120.0"

    Public Const SK_check_for_doublereads_caption = RS_PREFIX + "130.0"

    ''' <summary>
    ''' The seven choice keys 140.2 to 140.8 cover each non-empty combination of FDX-B, HDX and
    ''' H4002. Read as index minus 1, the order follows a binary count with FDX-B as 1, HDX as 2 and
    ''' H4002 as 4. For example, 140.7 gives 6, which is HDX + H4002. Nothing in this module
    ''' converts between the two.
    ''' </summary>
    Public Const SK_tag_types_caption = RS_PREFIX + "140.0"
    Public Const SK_tag_types_fdxb = RS_PREFIX + "140.2"
    Public Const SK_tag_types_hdx = RS_PREFIX + "140.3"
    Public Const SK_tag_types_fdxb_hdx = RS_PREFIX + "140.4"
    Public Const SK_tag_types_h4002 = RS_PREFIX + "140.5"
    Public Const SK_tag_types_fdxb_h4002 = RS_PREFIX + "140.6"
    Public Const SK_tag_types_hdx_h4002 = RS_PREFIX + "140.7"
    Public Const SK_tag_types_fdxb_hdx_h4002 = RS_PREFIX + "140.8"

    ''' <summary>
    ''' On is index 2 and off is index 3 here, but that position is not kept across groups. Compare
    ''' thermochip and device name options, where the "off" choice comes first.
    ''' </summary>
    Public Const SK_wireless_sync_caption = RS_PREFIX + "150.0"
    Public Const SK_wireless_sync_on = RS_PREFIX + "150.2"
    Public Const SK_wireless_sync_off = RS_PREFIX + "150.3"

    Public Const SK_onlinemode_caption = RS_PREFIX + "160.0"
    Public Const SK_onlinemode_on = RS_PREFIX + "160.2"
    Public Const SK_onlinemode_off = RS_PREFIX + "160.3"

    ''' <summary>
    ''' Three choices, 162.2 to 162.4. Group 162 sits between 160 and 170, so groups are not spaced
    ''' evenly by ten.
    ''' </summary>
    Public Const SK_sendcondition_caption = RS_PREFIX + "162.0"
    Public Const SK_sendcondition_no_repeats = RS_PREFIX + "162.2"
    Public Const SK_sendcondition_send_repeats = RS_PREFIX + "162.3"
    Public Const SK_sendcondition_upon_reread = RS_PREFIX + "162.4"

    ''' <summary>
    ''' Indices run 2 to 11. Keys are strings, so "6.170.10" and "6.170.11" are distinct from
    ''' "6.170.1", and no numeric ordering of keys is involved.
    ''' </summary>
    Public Const SK_outputformat_caption = RS_PREFIX + "170.0"
    Public Const SK_outputformat_ascii = RS_PREFIX + "170.2"
    Public Const SK_outputformat_byte_structure = RS_PREFIX + "170.3"
    Public Const SK_outputformat_compact_coding = RS_PREFIX + "170.4"
    Public Const SK_outputformat_custom_format = RS_PREFIX + "170.5"
    Public Const SK_outputformat_iso24631 = RS_PREFIX + "170.6"
    Public Const SK_outputformat_nlis = RS_PREFIX + "170.7"
    Public Const SK_outputformat_raw_data = RS_PREFIX + "170.8"
    Public Const SK_outputformat_short_ascii_15 = RS_PREFIX + "170.9"
    Public Const SK_outputformat_short_ascii_16 = RS_PREFIX + "170.10"
    Public Const SK_outputformat_short_scp = RS_PREFIX + "170.11"

    ''' <summary>
    ''' Four suffix choices, 171.2 to 171.5. Their default texts are the plain control-character
    ''' names.
    ''' </summary>
    Public Const SK_bthidsuffix_caption = RS_PREFIX + "171.0"
    Public Const SK_bthidsuffix_none = RS_PREFIX + "171.2"
    Public Const SK_bthidsuffix_cr = RS_PREFIX + "171.3"
    Public Const SK_bthidsuffix_tab = RS_PREFIX + "171.4"
    Public Const SK_bthidsuffix_crlf = RS_PREFIX + "171.5"

    ''' <summary>
    ''' Disable is index 2 and enable is index 3. This is the reverse of the non-storage and DHCP
    ''' groups, where enable comes first.
    ''' </summary>
    Public Const SK_thermochip_caption = RS_PREFIX + "172.0"
    Public Const SK_thermochip_disable = RS_PREFIX + "172.2"
    Public Const SK_thermochip_enable = RS_PREFIX + "172.3"

    ''' <summary>
    ''' Two unit choices. Their texts use the degree sign, which also appears in the default text
    ''' for 174.4.
    ''' </summary>
    Public Const SK_thermochip_unit_caption = RS_PREFIX + "173.0"
    Public Const SK_thermochip_unit_C = RS_PREFIX + "173.2"
    Public Const SK_thermochip_unit_F = RS_PREFIX + "173.3"

    ''' <summary>
    ''' Three output-format choices, 174.2 to 174.4. The last one's text shows both units side by
    ''' side.
    ''' </summary>
    Public Const SK_thermochip_output_format_caption = RS_PREFIX + "174.0"
    Public Const SK_thermochip_output_format_no_unit = RS_PREFIX + "174.2"
    Public Const SK_thermochip_output_format_unit = RS_PREFIX + "174.3"
    Public Const SK_thermochip_output_format_c_f_unit = RS_PREFIX + "174.4"

    ''' <summary>
    ''' Enable is index 2 here, the opposite of the thermochip group at 172.
    ''' </summary>
    Public Const SK_non_storage_mode_caption = RS_PREFIX + "180.0"
    Public Const SK_non_storage_mode_enable = RS_PREFIX + "180.2"
    Public Const SK_non_storage_mode_disable = RS_PREFIX + "180.3"

    Public Const SK_vibrator_caption = RS_PREFIX + "190.0"
    Public Const SK_vibrator_on = RS_PREFIX + "190.2"
    Public Const SK_vibrator_off = RS_PREFIX + "190.3"

    ''' <summary>
    ''' The names carry percentages while the indices are consecutive, so index = percentage / 20 +
    ''' 2. For example, volume_60 is 60 / 20 + 2 = 5, giving "6.200.5". The default texts for 0 and
    ''' 100 are "mute" and "loudest", not percentages.
    ''' </summary>
    Public Const SK_volume_caption = RS_PREFIX + "200.0"
    Public Const SK_volume_0 = RS_PREFIX + "200.2"
    Public Const SK_volume_20 = RS_PREFIX + "200.3"
    Public Const SK_volume_40 = RS_PREFIX + "200.4"
    Public Const SK_volume_60 = RS_PREFIX + "200.5"
    Public Const SK_volume_80 = RS_PREFIX + "200.6"
    Public Const SK_volume_100 = RS_PREFIX + "200.7"

    ''' <summary>
    ''' These keys have no dot-index, giving "6.210" and "6.211". They are different strings from
    ''' "6.210.0" and "6.211.0", so a lookup must use exactly this form.
    ''' </summary>
    Public Const SK_switch_off_time_caption = RS_PREFIX + "210"
    Public Const SK_show_tag_time_caption = RS_PREFIX + "211"

    ''' <summary>
    ''' Three display formats, 220.2 to 220.4, each with a single-word default text.
    ''' </summary>
    Public Const SK_tag_display_format_caption = RS_PREFIX + "220.0"
    Public Const SK_tag_display_format_numeric = RS_PREFIX + "220.2"
    Public Const SK_tag_display_format_hex = RS_PREFIX + "220.3"
    Public Const SK_tag_display_format_alphanumeric = RS_PREFIX + "220.4"

    Public Const SK_vid_display_big_caption = RS_PREFIX + "221.0"
    Public Const SK_vid_display_big_on = RS_PREFIX + "221.2"
    Public Const SK_vid_display_big_off = RS_PREFIX + "221.3"

    ''' <summary>
    ''' Two choices: warn at index 2, ignore at index 3.
    ''' </summary>
    Public Const SK_animal_flag_caption = RS_PREFIX + "230.0"
    Public Const SK_animal_flag_show_warning = RS_PREFIX + "230.2"
    Public Const SK_animal_flag_ignore = RS_PREFIX + "230.3"

    Public Const SK_time_format_caption = RS_PREFIX + "240.0"
    Public Const SK_time_format_24h = RS_PREFIX + "240.2"
    Public Const SK_time_format_am_pm = RS_PREFIX + "240.3"

    ''' <summary>
    ''' Each choice's default text is the date pattern itself, "mm/dd/yy" or "dd.mm.yy".
    ''' </summary>
    Public Const SK_date_format_caption = RS_PREFIX + "250.0"
    Public Const SK_date_format_mmddyy = RS_PREFIX + "250.2"
    Public Const SK_date_format_ddmmyy = RS_PREFIX + "250.3"

    Public Const SK_display_colors_caption = RS_PREFIX + "260.0"
    Public Const SK_display_colors_black = RS_PREFIX + "260.2"
    Public Const SK_display_colors_white = RS_PREFIX + "260.3"

    ''' <summary>
    ''' The names carry Windows code page numbers, but indices 2 to 6 follow the order 1252, 1253,
    ''' 1251, 1254, 1250. A choice index therefore cannot be computed from the code page number.
    ''' </summary>
    Public Const SK_codepage_caption = RS_PREFIX + "270.0"
    Public Const SK_codepage_1252_latin = RS_PREFIX + "270.2"
    Public Const SK_codepage_1253_greek = RS_PREFIX + "270.3"
    Public Const SK_codepage_1251_cyrillic = RS_PREFIX + "270.4"
    Public Const SK_codepage_1254_turkish = RS_PREFIX + "270.5"
    Public Const SK_codepage_1250_latin2 = RS_PREFIX + "270.6"

    ''' <summary>
    ''' The device name key has no dot-index ("6.273"). Its options group uses 274 with a ".0"
    ''' caption.
    ''' </summary>
    Public Const SK_deviceName_caption = RS_PREFIX + "273"

    Public Const SK_deviceName_options_caption = RS_PREFIX + "274.0"
    ''' <summary>
    ''' Off is index 2 and on is index 3. These constants spell device_name with an underscore,
    ''' while the caption constant above uses deviceName.
    ''' </summary>
    Public Const SK_device_name_options_off = RS_PREFIX + "274.2"
    Public Const SK_device_name_options_on = RS_PREFIX + "274.3"

    ''' <summary>
    ''' A baudrate caption with ".0" and no choice keys, like 310.0, 402.0, 502.0 and 803.0. A ".0"
    ''' suffix therefore does not by itself mean a list of choices follows.
    ''' </summary>
    Public Const SK_rs232_baudrate_caption = RS_PREFIX + "280.0"

    ''' <summary>
    ''' Six download-format choices, 290.2 to 290.7. Several share default texts with the
    ''' output-format group at 170, but they are separate keys, so either text can change without
    ''' touching the other.
    ''' </summary>
    Public Const SK_eid_download_format_caption = RS_PREFIX + "290.0"
    Public Const SK_eid_download_format_iso_long = RS_PREFIX + "290.2"
    Public Const SK_eid_download_format_short_ascii_15 = RS_PREFIX + "290.3"
    Public Const SK_eid_download_format_short_ascii_16 = RS_PREFIX + "290.4"
    Public Const SK_eid_download_format_nlis = RS_PREFIX + "290.5"
    Public Const SK_eid_download_format_iso_24631 = RS_PREFIX + "290.6"
    Public Const SK_eid_download_format_hex = RS_PREFIX + "290.7"

    Public Const SK_bluetooth_info_caption = RS_PREFIX + "300.0"

    ''' <summary>
    ''' Three modes, 301.2 to 301.4. Off comes first.
    ''' </summary>
    Public Const SK_bluetooth_mode_caption = RS_PREFIX + "301.0"
    Public Const SK_bluetooth_mode_off = RS_PREFIX + "301.2"
    Public Const SK_bluetooth_mode_master = RS_PREFIX + "301.3"
    ''' <summary>
    ''' Visual Basic identifiers are not case-sensitive, so Sk_bluetooth_mode_slave is the same name
    ''' as SK_bluetooth_mode_slave. The registration call uses it in that form, and another constant
    ''' with the all-capitals spelling would clash.
    ''' </summary>
    Public Const Sk_bluetooth_mode_slave = RS_PREFIX + "301.4"

    Public Const SK_bluetooth_baudrate_caption = RS_PREFIX + "310.0"

    ''' <summary>
    ''' Passkey and peer address keys have no dot-index, giving "6.320" and "6.321".
    ''' </summary>
    Public Const SK_bluetooth_passkey_caption = RS_PREFIX + "320"
    Public Const SK_bluetooth_peer_address_caption = RS_PREFIX + "321"

    ''' <summary>
    ''' Five profiles, 330.2 to 330.6.
    ''' </summary>
    Public Const SK_bluetooth_profile_caption = RS_PREFIX + "330.0"
    Public Const SK_bluetooth_profile_spp = RS_PREFIX + "330.2"
    Public Const SK_bluetooth_profile_hid = RS_PREFIX + "330.3"
    Public Const SK_bluetooth_profile_ble = RS_PREFIX + "330.4"
    Public Const SK_bluetooth_profile_iap = RS_PREFIX + "330.5"
    Public Const SK_bluetooth_profile_hid_smart = RS_PREFIX + "330.6"

    ''' <summary>
    ''' Eleven scale types, 400.2 to 400.12. Indices 10 to 12 are two-digit strings, as in group
    ''' 170.
    ''' </summary>
    Public Const SK_scale_type_caption = RS_PREFIX + "400.0"
    Public Const SK_scale_type_tell = RS_PREFIX + "400.2"
    Public Const SK_scale_type_iconix_fx15 = RS_PREFIX + "400.3"
    Public Const SK_scale_type_trutest_xr3000 = RS_PREFIX + "400.4"
    Public Const SK_scale_type_bwt = RS_PREFIX + "400.5"
    Public Const SK_scale_type_gallagher = RS_PREFIX + "400.6"
    Public Const SK_scale_type_dini_argeo = RS_PREFIX + "400.7"
    Public Const SK_scale_type_tepari = RS_PREFIX + "400.8"
    Public Const SK_scale_type_s3 = RS_PREFIX + "400.9"
    Public Const SK_scale_type_gallagher_w0 = RS_PREFIX + "400.10"
    Public Const SK_scale_type_Rhewa_82c_2 = RS_PREFIX + "400.11"
    Public Const SK_scale_type_cima_ptm = RS_PREFIX + "400.12"

    ''' <summary>
    ''' Scale, printer and RS232/Bluetooth interface groups each use index 2 for RS232 and index 3
    ''' for Bluetooth.
    ''' </summary>
    Public Const SK_scale_interface_caption = RS_PREFIX + "401.0"
    Public Const SK_scale_interface_rs232 = RS_PREFIX + "401.2"
    Public Const SK_scale_interface_bluetooth = RS_PREFIX + "401.3"

    Public Const SK_scale_baudrate_caption = RS_PREFIX + "402.0"

    ''' <summary>
    ''' Thirteen printer types, 500.2 to 500.14. Index 2 is the generic text-only printer.
    ''' </summary>
    Public Const SK_printer_type_caption = RS_PREFIX + "500.0"
    Public Const SK_printer_type_generic = RS_PREFIX + "500.2"
    Public Const SK_printer_type_ap1300 = RS_PREFIX + "500.3"
    Public Const SK_printer_type_apex2 = RS_PREFIX + "500.4"
    Public Const SK_printer_type_apex3 = RS_PREFIX + "500.5"
    Public Const SK_printer_type_apex4 = RS_PREFIX + "500.6"
    Public Const SK_printer_type_ql220 = RS_PREFIX + "500.7"
    Public Const SK_printer_type_ql320 = RS_PREFIX + "500.8"
    Public Const SK_printer_type_ql420 = RS_PREFIX + "500.9"
    Public Const SK_printer_type_qln220 = RS_PREFIX + "500.10"
    Public Const SK_printer_type_qln320 = RS_PREFIX + "500.11"
    Public Const SK_printer_type_qln420 = RS_PREFIX + "500.12"
    Public Const SK_printer_type_mp1880 = RS_PREFIX + "500.13"
    Public Const SK_printer_type_mtp3 = RS_PREFIX + "500.14"

    Public Const SK_printer_interface_caption = RS_PREFIX + "501.0"
    Public Const SK_printer_interface_rs232 = RS_PREFIX + "501.2"
    Public Const SK_printer_interface_bluetooth = RS_PREFIX + "501.3"

    Public Const SK_printer_baudrate_caption = RS_PREFIX + "502.0"

    ''' <summary>
    ''' This free-value setting keeps a ".0" suffix, while the Bluetooth peer address at 321 has
    ''' none. The suffix form must be copied exactly from each constant.
    ''' </summary>
    Public Const SK_printer_bluetooth_address_caption = RS_PREFIX + "503.0"

    ''' <summary>
    ''' The font-size, code-format, tear-off, delimiter and initial-character groups define choice
    ''' keys only. This module declares no ".0" caption key for them.
    ''' </summary>
    Public Const SK_printer_font_size_1 = RS_PREFIX + "551.2"
    Public Const SK_printer_font_size_2 = RS_PREFIX + "552.3"
    Public Const SK_printer_font_size_3 = RS_PREFIX + "552.4"
    Public Const SK_printer_font_size_4 = RS_PREFIX + "552.5"

    ''' <summary>
    ''' Two code-format choices, numeric at index 2 and alphanumeric at index 3.
    ''' </summary>
    Public Const SK_printer_cc_format_numeric = RS_PREFIX + "567.2"
    Public Const SK_printer_cc_format_alphanumeric = RS_PREFIX + "567.3"

    ''' <summary>
    ''' Index 2 means none. Index 3's registered text, "every %1 tags", keeps the %1 placeholder
    ''' literally; this module does no substitution.
    ''' </summary>
    Public Const SK_printer_tear_off_none = RS_PREFIX + "581.2"
    Public Const SK_printer_tear_off_after_x_tags = RS_PREFIX + "581.3" ' %1 tags

    ''' <summary>
    ''' Four choices, 600.2 to 600.5. The default text of index 5 combines the automatic steps of
    ''' indices 3 and 4.
    ''' </summary>
    Public Const SK_join_data_barcode_options_caption = RS_PREFIX + "600.0"
    Public Const SK_join_data_barcode_options_confirm_all = RS_PREFIX + "600.2"
    Public Const SK_join_data_barcode_options_read_auto = RS_PREFIX + "600.3"
    Public Const SK_join_data_barcode_options_save_auto = RS_PREFIX + "600.4"
    Public Const SK_join_data_barcode_options_read_auto_save_auto = RS_PREFIX + "600.5"

    ''' <summary>
    ''' Eleven quick-menu caption keys. Each uses its own group (700 to 710) with index 0, so
    ''' entries are numbered by group rather than by index.
    ''' </summary>
    Public Const SK_qmenu_0_caption = RS_PREFIX + "700.0"
    Public Const SK_qmenu_1_caption = RS_PREFIX + "701.0"
    Public Const SK_qmenu_2_caption = RS_PREFIX + "702.0"
    Public Const SK_qmenu_3_caption = RS_PREFIX + "703.0"
    Public Const SK_qmenu_4_caption = RS_PREFIX + "704.0"
    Public Const SK_qmenu_5_caption = RS_PREFIX + "705.0"
    Public Const SK_qmenu_6_caption = RS_PREFIX + "706.0"
    Public Const SK_qmenu_7_caption = RS_PREFIX + "707.0"
    Public Const SK_qmenu_8_caption = RS_PREFIX + "708.0"
    Public Const SK_qmenu_9_caption = RS_PREFIX + "709.0"
    Public Const SK_qmenu_10_caption = RS_PREFIX + "710.0"

    Public Const SK_wlan_info_caption = RS_PREFIX + "800.0"

    ''' <summary>
    ''' Two authentication choices: none at index 2 and WPA2 at index 3.
    ''' </summary>
    Public Const SK_wlan_authentication_caption = RS_PREFIX + "801.0"
    Public Const SK_wlan_authentication_none = RS_PREFIX + "801.2"
    Public Const SK_wlan_authentication_wpa2 = RS_PREFIX + "801.3"

    ''' <summary>
    ''' UDP is index 2, client is index 3 and server is index 4. The registration calls list server
    ''' before client, but each text is tied to its key, not to call order.
    ''' </summary>
    Public Const SK_wlan_protocol_caption = RS_PREFIX + "802.0"
    Public Const SK_wlan_protocol_udp = RS_PREFIX + "802.2"
    Public Const SK_wlan_protocol_client = RS_PREFIX + "802.3"
    Public Const SK_wlan_protocol_server = RS_PREFIX + "802.4"

    Public Const SK_wlan_baudrate_caption = RS_PREFIX + "803.0"

    ''' <summary>
    ''' The SSID and passphrase keys have no dot-index ("6.804", "6.805").
    ''' </summary>
    Public Const SK_wlan_ssid_caption = RS_PREFIX + "804"
    Public Const SK_wlan_passphrase_caption = RS_PREFIX + "805"

    ''' <summary>
    ''' Network address and port keys run 806 to 810, then the netmask uses 812. None of these keys
    ''' has a dot-index.
    ''' </summary>
    Public Const SK_wlan_local_port_caption = RS_PREFIX + "806"
    Public Const SK_wlan_local_ip_caption = RS_PREFIX + "807"
    Public Const SK_wlan_host_port_caption = RS_PREFIX + "808"
    Public Const SK_wlan_host_ip_caption = RS_PREFIX + "809"
    Public Const SK_wlan_gateway_caption = RS_PREFIX + "810"
    Public Const SK_wlan_netmask_caption = RS_PREFIX + "812"

    ''' <summary>
    ''' Three modes: off at index 2, station at index 3 and access point at index 4.
    ''' </summary>
    Public Const SK_wlan_mode_caption = RS_PREFIX + "820.0"
    Public Const SK_wlan_mode_off = RS_PREFIX + "820.2"
    Public Const SK_wlan_mode_station = RS_PREFIX + "820.3"
    Public Const SK_wlan_mode_access_point = RS_PREFIX + "820.4"

    ''' <summary>
    ''' Enable is index 2 and disable is index 3.
    ''' </summary>
    Public Const SK_wlan_dhcp_mode_caption = RS_PREFIX + "821.0"
    Public Const SK_wlan_dhcp_enable = RS_PREFIX + "821.2"
    Public Const SK_wlan_dhcp_disable = RS_PREFIX + "821.3"

    ''' <summary>
    ''' Declared before the 923 group but numbered 949. Declaration order has no effect on the keys.
    ''' </summary>
    Public Const SK_custom_format_delimiter_none = RS_PREFIX + "949.2"
    Public Const SK_custom_format_delimiter_tab = RS_PREFIX + "949.3"
    Public Const SK_custom_format_delimiter_semicolon = RS_PREFIX + "949.4"
    Public Const SK_custom_format_delimiter_comma = RS_PREFIX + "949.5"
    Public Const SK_custom_format_delimiter_space = RS_PREFIX + "949.6"

    ''' <summary>
    ''' Five choices, 923.2 to 923.6. Index 2 means no initial character.
    ''' </summary>
    Public Const SK_custom_format_initial_character_none = RS_PREFIX + "923.2"
    Public Const SK_custom_format_initial_character_allflex = RS_PREFIX + "923.3"
    Public Const SK_custom_format_initial_character_tirisL = RS_PREFIX + "923.4"
    Public Const SK_custom_format_initial_character_tirisX = RS_PREFIX + "923.5"
    Public Const SK_custom_format_initial_character_tirisG = RS_PREFIX + "923.6"

    ''' <summary>
    ''' Runs straight through with no branches or loops, one addStringToCaptionTable call per
    ''' key-text pair. How repeated keys or a second run are handled is left to
    ''' addStringToCaptionTable. The calls follow the constants' declaration order only loosely,
    ''' which the keys make irrelevant to which text goes with which key.
    ''' </summary>
    Public Sub set_default_strings_readerSettings()
        ' The status message comes first, followed by the settings groups from read mode onward.
        addStringToCaptionTable(SK_status_info_getting_device_settings, "getting device settings...")
        addStringToCaptionTable(SK_readmode_caption, "Read Mode")
        addStringToCaptionTable(SK_readmode_single_read, "Single Read")
        addStringToCaptionTable(SK_readmode_continuous_read, "Continuous Read")
        addStringToCaptionTable(SK_readmode_auto, "Auto (Single/Continuous)")
        addStringToCaptionTable(SK_single_read_time_caption, "Single Read Time")
        addStringToCaptionTable(SK_continuous_read_time_caption, "Continuous Read Time")
        addStringToCaptionTable(SK_check_for_doublereads_caption, "Check For Doublereads")
        addStringToCaptionTable(SK_tag_types_caption, "Transponder Types")
        ' Tag-type texts name each combination with " + ". The key index, not the text, identifies
        ' the combination.
        addStringToCaptionTable(SK_tag_types_fdxb, "FDX-B")
        addStringToCaptionTable(SK_tag_types_hdx, "HDX")
        addStringToCaptionTable(SK_tag_types_fdxb_hdx, "FDX-B + HDX")
        addStringToCaptionTable(SK_tag_types_h4002, "H4002")
        addStringToCaptionTable(SK_tag_types_fdxb_h4002, "FDX-B + H4200")
        addStringToCaptionTable(SK_tag_types_hdx_h4002, "HDX + H4200")
        addStringToCaptionTable(SK_tag_types_fdxb_hdx_h4002, "FDX-B + HDX + H4200")
        addStringToCaptionTable(SK_wireless_sync_caption, "Wireless Sync On/Off")
        addStringToCaptionTable(SK_wireless_sync_on, "Wireless Sync ON")
        addStringToCaptionTable(SK_wireless_sync_off, "No Sync")
        addStringToCaptionTable(SK_onlinemode_caption, "Online Mode")
        addStringToCaptionTable(SK_onlinemode_on, "Online Mode ON")
        addStringToCaptionTable(SK_onlinemode_off, "Online Mode OFF")
        addStringToCaptionTable(SK_sendcondition_caption, "Send Condition")
        addStringToCaptionTable(SK_sendcondition_no_repeats, "Do not send repeats")
        addStringToCaptionTable(SK_sendcondition_send_repeats, "Send repeats")
        addStringToCaptionTable(SK_sendcondition_upon_reread, "Send upon re-read")
        addStringToCaptionTable(SK_outputformat_caption, "Output Format")
        ' Output-format texts start here. The "ISO 24631", "NLIS" and "Short ASCII" texts repeat
        ' in the download-format block below, under different keys.
        addStringToCaptionTable(SK_outputformat_ascii, "ASCII")
        addStringToCaptionTable(SK_outputformat_byte_structure, "Byte Structure")
        addStringToCaptionTable(SK_outputformat_compact_coding, "Compact Coding")
        addStringToCaptionTable(SK_outputformat_custom_format, "Custom Format")
        addStringToCaptionTable(SK_outputformat_iso24631, "ISO 24631")
        addStringToCaptionTable(SK_outputformat_nlis, "NLIS")
        addStringToCaptionTable(SK_outputformat_raw_data, "Raw Data")
        addStringToCaptionTable(SK_outputformat_short_ascii_15, "Short ASCII 15")
        addStringToCaptionTable(SK_outputformat_short_ascii_16, "Short ASCII 16")
        addStringToCaptionTable(SK_outputformat_short_scp, "ASCII + SCP")
        addStringToCaptionTable(SK_bthidsuffix_caption, "Bluetooth HID Suffix")
        addStringToCaptionTable(SK_bthidsuffix_none, "None")
        addStringToCaptionTable(SK_bthidsuffix_cr, "CR")
        addStringToCaptionTable(SK_bthidsuffix_tab, "TAB")
        addStringToCaptionTable(SK_bthidsuffix_crlf, "CR+LF")
        addStringToCaptionTable(SK_thermochip_caption, "Thermo chip")
        addStringToCaptionTable(SK_thermochip_disable, "Do not display and output temperature")
        addStringToCaptionTable(SK_thermochip_enable, "Display and output temperature")
        addStringToCaptionTable(SK_thermochip_unit_caption, "Thermo chip temperature unit")
        ' The degree sign in these literals is part of the stored text, so the source file's
        ' encoding must keep it intact.
        addStringToCaptionTable(SK_thermochip_unit_C, "°C")
        addStringToCaptionTable(SK_thermochip_unit_F, "°F")
        addStringToCaptionTable(SK_thermochip_output_format_caption, "Thermo chip output format")
        addStringToCaptionTable(SK_thermochip_output_format_no_unit, "Value only")
        addStringToCaptionTable(SK_thermochip_output_format_unit, "Value + Unit")
        addStringToCaptionTable(SK_thermochip_output_format_c_f_unit, "Value°C/Value°F")
        addStringToCaptionTable(SK_non_storage_mode_caption, "Non Storage Mode")
        addStringToCaptionTable(SK_non_storage_mode_enable, "Enable (do not store scanned tags)")
        addStringToCaptionTable(SK_non_storage_mode_disable, "Disable (store scanned tags)")
        addStringToCaptionTable(SK_vibrator_caption, "Vibration")
        addStringToCaptionTable(SK_vibrator_on, "Vibrator ON")
        addStringToCaptionTable(SK_vibrator_off, "Vibrator OFF")
        addStringToCaptionTable(SK_volume_caption, "Audio Volume")
        ' Only the two ends of the volume scale get words; the middle steps get percentage texts.
        addStringToCaptionTable(SK_volume_0, "mute")
        addStringToCaptionTable(SK_volume_20, "20%")
        addStringToCaptionTable(SK_volume_40, "40%")
        addStringToCaptionTable(SK_volume_60, "60%")
        addStringToCaptionTable(SK_volume_80, "80%")
        addStringToCaptionTable(SK_volume_100, "loudest")
        addStringToCaptionTable(SK_switch_off_time_caption, "Switch Off Time")
        addStringToCaptionTable(SK_show_tag_time_caption, "Show tag Time")
        addStringToCaptionTable(SK_tag_display_format_caption, "EID Display Format")
        addStringToCaptionTable(SK_tag_display_format_numeric, "Numeric")
        addStringToCaptionTable(SK_tag_display_format_hex, "HEX")
        addStringToCaptionTable(SK_tag_display_format_alphanumeric, "Alphanumeric")
        addStringToCaptionTable(SK_vid_display_big_caption, "Display VID")
        addStringToCaptionTable(SK_vid_display_big_on, "With Big Font")
        addStringToCaptionTable(SK_vid_display_big_off, "With Normal Font")
        addStringToCaptionTable(SK_animal_flag_caption, "Check Animal Flag")
        addStringToCaptionTable(SK_animal_flag_show_warning, "Warn if not set")
        addStringToCaptionTable(SK_animal_flag_ignore, "Ignore Animal Flag")
        addStringToCaptionTable(SK_time_format_caption, "Time Format")
        addStringToCaptionTable(SK_time_format_24h, "24h")
        addStringToCaptionTable(SK_time_format_am_pm, "AM/PM")
        addStringToCaptionTable(SK_date_format_caption, "Date Format")
        ' Default texts here are the formats themselves, so users see the pattern rather than a
        ' name.
        addStringToCaptionTable(SK_date_format_mmddyy, "mm/dd/yy")
        addStringToCaptionTable(SK_date_format_ddmmyy, "dd.mm.yy")
        addStringToCaptionTable(SK_display_colors_caption, "Display Colors")
        addStringToCaptionTable(SK_display_colors_black, "Black")
        addStringToCaptionTable(SK_display_colors_white, "White")
        addStringToCaptionTable(SK_codepage_caption, "Display Codepage")
        ' Each code page text gives a region and the page number, in the same index order as the
        ' constants.
        addStringToCaptionTable(SK_codepage_1252_latin, "Western Europe (Win1252)")
        addStringToCaptionTable(SK_codepage_1253_greek, "Greek (Win1253)")
        addStringToCaptionTable(SK_codepage_1251_cyrillic, "Cyrillic (Win1251)")
        addStringToCaptionTable(SK_codepage_1254_turkish, "Turkish (Win1254)")
        addStringToCaptionTable(SK_codepage_1250_latin2, "Eastern Europe (Win1250)")
        addStringToCaptionTable(SK_deviceName_caption, "Device Name")
        ' The caption key "6.274.0" and the plain key "6.273" above are separate entries with
        ' different texts.
        addStringToCaptionTable(SK_deviceName_options_caption, "Display Device Name")
        addStringToCaptionTable(SK_device_name_options_off, "OFF: no device name")
        addStringToCaptionTable(SK_device_name_options_on, "ON: display device name")
        addStringToCaptionTable(SK_rs232_baudrate_caption, "RS232 Baudrate")
        addStringToCaptionTable(SK_eid_download_format_caption, "EID Download Format")
        addStringToCaptionTable(SK_eid_download_format_iso_long, "ISO long")
        addStringToCaptionTable(SK_eid_download_format_short_ascii_15, "Short ASCII 15")
        addStringToCaptionTable(SK_eid_download_format_short_ascii_16, "Short ASCII 16")
        addStringToCaptionTable(SK_eid_download_format_nlis, "NLIS")
        addStringToCaptionTable(SK_eid_download_format_iso_24631, "ISO 24631")
        addStringToCaptionTable(SK_eid_download_format_hex, "HEX")
        addStringToCaptionTable(SK_bluetooth_mode_caption, "Bluetooth Mode")
        addStringToCaptionTable(SK_bluetooth_mode_off, "Bluetooth OFF")
        addStringToCaptionTable(SK_bluetooth_mode_master, "Master Mode")
        ' This call uses the mixed-case spelling from the declaration, which resolves to the same
        ' constant.
        addStringToCaptionTable(Sk_bluetooth_mode_slave, "Slave Mode")
        addStringToCaptionTable(SK_bluetooth_baudrate_caption, "Bluetooth Baudrate")
        addStringToCaptionTable(SK_bluetooth_passkey_caption, "Bluetooth Passkey")
        addStringToCaptionTable(SK_bluetooth_peer_address_caption, "Bluetooth Peer Address")
        addStringToCaptionTable(SK_bluetooth_profile_caption, "Bluetooth Profile")
        addStringToCaptionTable(SK_bluetooth_profile_spp, "SPP")
        addStringToCaptionTable(SK_bluetooth_profile_hid, "HID")
        addStringToCaptionTable(SK_bluetooth_profile_ble, "BLE")
        addStringToCaptionTable(SK_bluetooth_profile_iap, "IAP")
        addStringToCaptionTable(SK_bluetooth_profile_hid_smart, "HID Smart")
        addStringToCaptionTable(SK_scale_type_caption, "Scale Type")
        addStringToCaptionTable(SK_scale_type_tell, "Tell")
        addStringToCaptionTable(SK_scale_type_iconix_fx15, "Iconix FX15")
        addStringToCaptionTable(SK_scale_type_trutest_xr3000, "Trutest XR3000")
        addStringToCaptionTable(SK_scale_type_bwt, "BWT")
        addStringToCaptionTable(SK_scale_type_gallagher, "Gallagher")
        addStringToCaptionTable(SK_scale_type_dini_argeo, "Dini Argeo DFWLB")
        addStringToCaptionTable(SK_scale_type_tepari, "Te Pari Scale")
        addStringToCaptionTable(SK_scale_type_s3, "Trutest S3 (BLE)")
        addStringToCaptionTable(SK_scale_type_gallagher_w0, "Gallagher W-0 (BLE)")
        addStringToCaptionTable(SK_scale_type_Rhewa_82c_2, "RHEWA 82c-2")
        addStringToCaptionTable(SK_scale_type_cima_ptm, "CIMA-PTM")
        addStringToCaptionTable(SK_scale_interface_caption, "Scale Interface")
        addStringToCaptionTable(SK_scale_interface_rs232, "RS232")
        addStringToCaptionTable(SK_scale_interface_bluetooth, "Bluetooth")
        addStringToCaptionTable(SK_scale_baudrate_caption, "Scale Baudrate")
        addStringToCaptionTable(SK_printer_type_caption, "Printer Type")
        ' Printer texts add maker names to the model codes used in the constant names.
        addStringToCaptionTable(SK_printer_type_generic, "Generic Printer (Text only)")
        addStringToCaptionTable(SK_printer_type_ap1300, "Able Systems AP1300")
        addStringToCaptionTable(SK_printer_type_apex2, "Extech APEX 2")
        addStringToCaptionTable(SK_printer_type_apex3, "Extech APEX 3")
        addStringToCaptionTable(SK_printer_type_apex4, "Extech APEX 4")
        addStringToCaptionTable(SK_printer_type_ql220, "Zebra QL220")
        addStringToCaptionTable(SK_printer_type_ql320, "Zebra QL320")
        addStringToCaptionTable(SK_printer_type_ql420, "Zebra QL420")
        addStringToCaptionTable(SK_printer_type_qln220, "Zebra QLN220")
        addStringToCaptionTable(SK_printer_type_qln320, "Zebra QLN320")
        addStringToCaptionTable(SK_printer_type_qln420, "Zebra QLN420")
        addStringToCaptionTable(SK_printer_type_mp1880, "Martel MCP 1880/7880")
        addStringToCaptionTable(SK_printer_type_mtp3, "MTP-3")
        addStringToCaptionTable(SK_printer_interface_caption, "Printer Interface")
        addStringToCaptionTable(SK_printer_interface_rs232, "RS232")
        addStringToCaptionTable(SK_printer_interface_bluetooth, "Bluetooth")
        ' The baudrate caption text states that it applies to RS232 only. Nothing in this module
        ' enforces that.
        addStringToCaptionTable(SK_printer_baudrate_caption, "Printer Baudrate (RS232 only)")
        addStringToCaptionTable(SK_printer_bluetooth_address_caption, "Printer Bluetooth Address")
        addStringToCaptionTable(SK_printer_font_size_1, "1 (Small)")
        addStringToCaptionTable(SK_printer_font_size_2, "2")
        addStringToCaptionTable(SK_printer_font_size_3, "3")
        addStringToCaptionTable(SK_printer_font_size_4, "4 (Big)")
        addStringToCaptionTable(SK_printer_tear_off_none, "none")
        ' The registered text keeps %1 as written, so whatever shows it must fill in the count.
        addStringToCaptionTable(SK_printer_tear_off_after_x_tags, "every %1 tags")
        addStringToCaptionTable(SK_printer_cc_format_numeric, "numeric")
        addStringToCaptionTable(SK_printer_cc_format_alphanumeric, "alphanumeric")
        addStringToCaptionTable(SK_wlan_authentication_caption, "WLAN Authentication")
        addStringToCaptionTable(SK_wlan_authentication_none, "None")
        addStringToCaptionTable(SK_wlan_authentication_wpa2, "WPA2")
        addStringToCaptionTable(SK_wlan_mode_caption, "WLAN Mode")
        addStringToCaptionTable(SK_wlan_mode_off, "WLAN OFF")
        addStringToCaptionTable(SK_wlan_mode_station, "Station")
        addStringToCaptionTable(SK_wlan_mode_access_point, "Access Point")
        addStringToCaptionTable(SK_wlan_protocol_caption, "WLAN Protocol")
        addStringToCaptionTable(SK_wlan_protocol_udp, "UDP")
        ' Server is registered before client. Each call still pairs its own key and text.
        addStringToCaptionTable(SK_wlan_protocol_server, "TCP Server (Slave)")
        addStringToCaptionTable(SK_wlan_protocol_client, "TCP Client (Master)")
        addStringToCaptionTable(SK_wlan_ssid_caption, "SSID")
        addStringToCaptionTable(SK_wlan_passphrase_caption, "Pass Phrase")
        addStringToCaptionTable(SK_wlan_local_port_caption, "WLAN Local Port")
        addStringToCaptionTable(SK_wlan_local_ip_caption, "WLAN Local IP")
        addStringToCaptionTable(SK_wlan_host_port_caption, "WLAN Host Port")
        addStringToCaptionTable(SK_wlan_host_ip_caption, "WLAN Host IP")
        addStringToCaptionTable(SK_wlan_gateway_caption, "WLAN Gateway")
        addStringToCaptionTable(SK_wlan_netmask_caption, "WLAN Netmask")
        addStringToCaptionTable(SK_wlan_dhcp_mode_caption, "WLAN DHCP Mode")
        addStringToCaptionTable(SK_wlan_dhcp_enable, "Enable")
        addStringToCaptionTable(SK_wlan_dhcp_disable, "Disable")
        addStringToCaptionTable(SK_wlan_baudrate_caption, "WLAN Baudrate")
        ' These six keys are string literals with no SK_ constant and no RS_PREFIX, so they fall
        ' in group 11 of a "16." range. Their texts resemble the 290 download formats, but the
        ' indices differ: "ISO long" is 290.2 there and 16.11.6 here.
        addStringToCaptionTable("16.11.2", "ISO (NLIS)")
        addStringToCaptionTable("16.11.3", "ASCII 15")
        addStringToCaptionTable("16.11.4", "ASCII 16")
        addStringToCaptionTable("16.11.5", "ISO24631")
        addStringToCaptionTable("16.11.6", "ISO long")
        addStringToCaptionTable("16.11.7", "HEX")
        ' "None" is also registered for 171.2, 801.2 and 923.2. Each call carries its own literal,
        ' so editing one leaves the others as they are.
        addStringToCaptionTable(SK_custom_format_delimiter_none, "None")
        addStringToCaptionTable(SK_custom_format_delimiter_tab, "Tab")
        addStringToCaptionTable(SK_custom_format_delimiter_semicolon, "Semicolon")
        addStringToCaptionTable(SK_custom_format_delimiter_comma, "Comma")
        addStringToCaptionTable(SK_custom_format_delimiter_space, "Space")
        addStringToCaptionTable(SK_custom_format_initial_character_none, "None")
        ' Each initial-character text begins with the character itself, followed by a mode name in
        ' parentheses.
        addStringToCaptionTable(SK_custom_format_initial_character_allflex, "# (ALLFLEX STYLE)")
        addStringToCaptionTable(SK_custom_format_initial_character_tirisL, "L (TIRIS LINE MODE)")
        addStringToCaptionTable(SK_custom_format_initial_character_tirisX, "X (TIRIS EXECUTE MODE)")
        addStringToCaptionTable(SK_custom_format_initial_character_tirisG, "G (TIRIS GATE MODE)")
        ' The join-data block is registered last. Its five keys in group 600 follow the pattern of
        ' caption at index 0 and choices from index 2.
        addStringToCaptionTable(SK_join_data_barcode_options_caption, "EID + Barcode Options")
        addStringToCaptionTable(SK_join_data_barcode_options_confirm_all, "Confirm all steps")
        addStringToCaptionTable(SK_join_data_barcode_options_read_auto, "Read Barcode automatically")
        addStringToCaptionTable(SK_join_data_barcode_options_save_auto, "Save Dataset automatically")
        addStringToCaptionTable(SK_join_data_barcode_options_read_auto_save_auto, "Read & Save automatically")
    End Sub
End Module
