''' <summary>
''' Builds the application's single table of captions and messages, keyed by dotted strings, and
''' offers lookups that fill %1 and %2 placeholders. Message texts are identified by SID enum values
''' and stored under "0.&lt;number&gt;" through _SV and _build_string_key. Window and options
''' captions use the SK_ string constants, whose prefixes ("2.", "3.", "4.", "16.", "18." to "21.")
''' keep each window's keys apart in the shared captionTable. registerStrings fills the table in a
''' fixed order, and addStringToCaptionTable reports any failed Add in a message box instead of
''' stopping. Reads go through _SID, _SID_p1, _SID_p1_p2 and getCaption_p1, which return an empty
''' string whenever getCaption yields Nothing, so a lookup made before registration gives "" rather
''' than an error.
''' </summary>
Module modStrings

    ''' <summary>
    ''' The hundreds digit groups an area: 1xx status bar, 2xx reader clock, 3xx alert list, 4xx
    ''' link list, 5xx recorded data, 6xx configuration, 7xx selection lists, 8xx tasks and 1xxx
    ''' shared texts. Within an area the tens digit gives the kind: x0x confirm, x1x info, x3x
    ''' error, x5x status, x7x and x8x dialog titles, x9x hints. Each numeric value becomes a key
    ''' "0.&lt;value&gt;", so two names given the same number would share one key, and the second
    ''' _SV call would fail in addStringToCaptionTable.
    ''' </summary>
    Public Enum SID
        '    3 digits string id of detailed messages 
        '
        '    Depending on the calling context, the corresponding string can be
        '    prefixed by message type or window description, 
        '    e.g. "3.main.app.100" (window.main_window.application_message.item)
        '
        '    Major categories
        '    100-200: main_window, application specific messages 
        '    200-300: main_window, reader info messages 
        '    900-999: captions

        PROGRESS_TITLE_download_data_from_reader = 101
        PROGRESS_TITLE_upload_data_to_reader = 102
        ''' <summary>
        ''' The %1 placeholders in this block are filled by _SID_p1 for numbers, or by getCaption_p1
        ''' when the value is text.
        ''' </summary>
        STATUSBAR_data_received_p1 = 120     '  %1 number of records/tags/entries received
        STATUSBAR_get_setting_p1 = 121       '  %1 the parameter name
        STATUSBAR_set_setting_p1 = 122       '  %1 the parameter name
        STATUSBAR_set_setting_ok_p1 = 123    '  %1 the parameter name
        STATUSBAR_set_setting_failed_p1 = 124
        STATUSBAR_get_setting_ok_p1 = 125    '  %1 the parameter name
        STATUSBAR_get_setting_failed_p1 = 126  ' %1 the parameter name

        INFO_reader_clock_synchronized_successfully = 201
        ERROR_failed_to_set_reader_clock = 211
        STATUS_setting_reader_clock = 221

        CONFIRM_alertlist_has_changed__save = 301
        CONFIRM_clear_alertlist_in_reader = 302  ' only ask to clear alerts, no wording about 'file'
        INFO_alertlist_in_reader_is_empty = 311
        ''' <summary>
        ''' The registered text uses the {0} format item, not %1, so _SID_p1 leaves it unchanged;
        ''' the count has to be inserted with String.Format on the result of _SID.
        ''' </summary>
        INFO_x_alerts_received_from_reader = 312
        INFO_x_alerts_uploaded_to_reader = 313
        INFO_alertlist_uploaded_successfully = 314
        INFO_alertlist_cleared_successfully = 315
        ERROR_failed_to_download_alertlist_from_reader = 331
        ERROR_failed_to_upload_alertlist_to_reader = 332
        ERROR_failed_to_clear_alertlist_in_reader = 333
        STATUS_download_alertlist = 351
        STATUS_upload_alerlist = 352
        STATUS_clearing_alertlist_in_reader = 353
        DIALOG_TITLE_edit_selected_alert = 371
        DIALOG_TITLE_create_new_alert = 372
        DIALOG_TITLE_save_alertlist = 381
        DIALOG_TITLE_load_alertlist = 382
        DIALOG_TITLE_export_alertlist = 383
        HINT_enter_new_alert_text = 391

        CONFIRM_linklist_has_changed__save = 401
        CONFIRM_clear_linklist_in_reader = 402 ' only ask 'clear linklist, no wording about 'file'
        INFO_linklist_in_reader_is_empty = 411
        INFO_0_tags_received_from_reader = 412
        INFO_0_tags_uploaded_to_reader = 413
        INFO_linkListUploadedToReader = 414
        INFO_linklist_cleared_successfully = 415
        ERROR_failed_to_download_linklist_from_reader = 431
        ERROR_failed_to_upload_linklist_to_reader = 432
        ERROR_failed_to_clear_linklist_in_reader = 433
        WARNING_tag_number_exists = 440
        LABEL_vid = 441
        LABEL_alert = 442
        CONFIRM_replace_existing_tag = 443
        STATUS_downloadLinkList = 451
        STATUS_uploadLinkList = 452
        STATUS_clearing_linklist_in_reader = 453
        ''' <summary>
        ''' The registered text starts with a space and ends with a colon, so a caller can place a
        ''' count in front of it and a list after it.
        ''' </summary>
        WARNING_P1_double_numbers_skipped = 460 ' ### double numbers
        DIALOG_TITLE_edit_selected_tag = 471
        DIALOG_TITLE_create_new_tag = 472
        DIALOG_TITLE_save_linklist = 481
        DIALOG_TITLE_load_linklist = 482
        DIALOG_TITLE_export_linklist = 483
        DIALOG_TITLE_export_taskdata = 484

        DIALOG_TITLE_import_linklist = 485
        HINT_enter_country_code = 491
        HINT_enter_tagnumber = 492

        CONFIRM_clear_all_recorded_data_in_reader = 502
        INFO_memory_in_reader_is_empty = 511
        INFO_0_records_received_from_reader = 512
        INFO_0_groups_from_reader_memory_received = 513
        INFO_recorded_data_cleared_successfully = 515
        ERROR_failed_to_download_recorded_data_from_reader = 531
        ERROR_failed_to_clear_memory_in_reader = 533
        STATUS_download_recorded_data = 551
        STATUS_get_groups_from_reader_memory = 552
        STATUS_clearing_recorded_data_in_reader = 553
        STATUS_get_data_from_group_0 = 554
        DIALOG_TITLE_save_recorded_data = 581
        DIALOG_TITLE_load_recorded_data = 582
        DIALOG_TITLE_export_recorded_data = 583

        '  SYSTEM CONFIGURATION
        TEXT_x_seconds = 600
        TEXT_x_minutes = 601
        INFO_device_configuration_read_successfully = 612
        INFO_device_configuration_updated_successfully = 613
        ERROR_failed_to_read_device_configuration = 631
        ERROR_failed_to_set_device_configuration = 632
        STATUS_reading_configuration_from_device = 651
        STATUS_writing_configuration_to_device = 652
        DIALOG_TITLE_save_readers_settings = 681
        DIALOG_TITLE_load_readers_settings = 682

        '  FEATURE TASK
        INFO_0_selectionlists_uploaded_to_reader = 713
        INFO_selectionListsListUploadedToReader = 714
        ERROR_failed_to_upload_selectionlists_to_reader = 732
        STATUS_uploadSelectionLists = 752

        CONFIRM_clear_taskdata_in_reader = 802
        CONFIRM_tasksproject_has_changed_save = 801
        CONFIRM_upload_tasks_to_reader = 803
        INFO_no_taskdata_in_reader = 811
        INFO_tasksUploadedToReader = 814
        INFO_p1_tasks_and_p2_lists_uploadedToReader = 815
        INFO_taskdata_erased_successfully = 816
        ERROR_failed_to_download_taskdata_from_reader = 831
        ERROR_failed_to_upload_tasks_to_reader = 832
        ERROR_failed_to_clear_taskdata_from_reader = 833
        STATUS_download_taskdata = 851
        STATUS_uploadTasks = 852
        STATUS_erasing_taskdata_from_reader = 853
        STATUS_initTaskDefinitions = 860
        DIALOG_TITLE_edit_selected_option = 871
        DIALOG_TITLE_create_new_option = 872
        DIALOG_TITLE_load_taskProject = 882
        HINT_enter_new_option_text = 891

        ''' <summary>
        ''' Values from 1000 upward still go through the same builder, so MSGBOX_TITLE_error is
        ''' stored under "0.1001".
        ''' </summary>
        MSGBOX_TITLE_error = 1001 ' ### en english
        MSGBOX_TITLE_info = 1002 ' ### en english
        MSGBOX_TITLE_please_confirm = 1003 ' ### en english
        MSGBOX_ERROR_PROMPT_error_code = 1031
        ERROR_wrong_file_type = 1101
        ERROR_failed_to_open_comport = 1102
        ERROR_wrong_reader_model_x = 1103
        ERROR_file_not_found = 1104
        STATUS_waitingForConnection = 1201
        STATUS_starting_connection = 1202
        STATUS_connected = 1203
        STATUS_not_connected = 1204
        STATUS_requesting_reader_version = 1205
        STATUS_could_not_open_P1 = 1206 ' ### %1 is the caption of the device, e.g. 'reader', 'selectionlist'
        LABEL_serial_no = 1210
        LABEL_firmware = 1211
        LABEL_taskmode = 1212
        ' file
        FILEFILTER_recorded_data = 1304 ' ### Text File (*.txt)|*.txt|csv files (*.csv)|*.csv|All files (*.*)|*.*
        ''' <summary>
        ''' These four ids are registered with the private EXPORT_FILENAME_ templates at the end of
        ''' the module rather than with literal text.
        ''' </summary>
        FILENAME_export_alertList = 1310
        FILENAME_export_linkList = 1311
        FILENAME_export_memory = 1312
        FILENAME_export_taskdata = 1313

        ' file type
        FILEFILTER_fileType_all = 1320
        FILEFILTER_fileType_alertlist = 1321
        FILEFILTER_fileType_linklist = 1322
        FILEFILTER_fileType_reader_settings = 1323
        FILEFILTER_fileType_recorded_data = 1324
        FILEFILTER_fileType_text = 1325
        FILEFILTER_fileType_text_csv = 1326
        FILEFILTER_fileType_task_definitions = 1327
        FILEFILTER_fileType_csv = 1328

        ' export
        STATUS_exporting_to_excel = 1401
        ERROR_excel_not_found = 1402

        ''' <summary>
        ''' Used as a caption inside Excel export output, registered with the text "GROUP
        ''' SEPARATOR".
        ''' </summary>
        CAPTION_excel_cell_group_separator = 1410

    End Enum

    ' Strings keys:
    ' internal string chain keys are always prefixed by a number (0..9) which specifies a category or context id
    ' The caption 'label' for window controls must be identical to the label in the windows resource file
    ' All table items with prefix 160 are paramater or device related captions
    ' "0.xxx" are dynamically generated from the device parameter registration function
    ' 
    '     0: reserved for parameter string chains (device parameter captions)
    '     .000: special device parameters (Device info)
    '

    ' Constants
    ' These string constants are used to identify caption strings for Form/Dialog controls
    ' and other captions. xxx.PREFIX_of_string_chains
    ' Make sure these constants and hardcoded string keys (not using SK constants) match
    '     In the FORM, captions MUST be the identical to the caption name in the .RESX file.
    '     However, in a dialog box the caption in the code CAN be different from what has been hardcoded in the forms .RESX file

    Public Sub registerStrings()

        'MAIN STATUS STRINGS

        ' this sets captions(10) "captions.main.xxx"
        _SV(SID.PROGRESS_TITLE_download_data_from_reader, "download data from reader")
        ' Each _SV call turns the enum value into the key "0.<value>", so the call above stores
        ' "download data from reader" under "0.101" and this one stores its text under "0.102".
        _SV(SID.PROGRESS_TITLE_upload_data_to_reader, "upload data to reader")

        ' sets captions(3) "app_messages.main.main_window.xxx"
        _SV(SID.STATUSBAR_data_received_p1, "data received(%1)")
        ' These texts take a parameter name. _SID_p1 only accepts an Integer, so a name has to go
        ' through getCaption_p1 with the full key; for example getCaption_p1("0.121", "volume")
        ' gives "get:volume".
        _SV(SID.STATUSBAR_get_setting_p1, "get:%1")
        _SV(SID.STATUSBAR_set_setting_p1, "set:%1")
        _SV(SID.STATUSBAR_set_setting_ok_p1, "Value set: %1")
        _SV(SID.STATUSBAR_set_setting_failed_p1, "Failed to set value on reader:%1")
        _SV(SID.STATUSBAR_get_setting_ok_p1, "Value received from reader: %1")
        _SV(SID.STATUSBAR_get_setting_failed_p1, "Failed to read value from reader:%1")

        _SV(SID.INFO_reader_clock_synchronized_successfully, "Reader clock synchronized successfully.")
        _SV(SID.ERROR_failed_to_set_reader_clock, "Failed to set reader clock!")
        _SV(SID.STATUS_setting_reader_clock, "setting reader clock...")

        'ALERTLIST STRINGS
        _SV(SID.CONFIRM_alertlist_has_changed__save, "Alertlist has changed!" & vbCrLf & "Do you want to save the changes?")
        _SV(SID.CONFIRM_clear_alertlist_in_reader, "Do you want to clear the alert list in the reader?")
        _SV(SID.INFO_alertlist_in_reader_is_empty, "Alert list in reader is empty.")
        ' Texts written with {0} are returned by _SID with the token intact; a caller fills them
        ' with String.Format, e.g. String.Format(_SID(SID.INFO_x_alerts_received_from_reader), 7)
        ' gives "7 alerts received from reader".
        _SV(SID.INFO_x_alerts_received_from_reader, "{0} alerts received from reader")
        _SV(SID.INFO_x_alerts_uploaded_to_reader, "{0} alerts uploaded to reader")
        _SV(SID.INFO_alertlist_uploaded_successfully, "Alert list successfully uploaded to reader.")
        _SV(SID.INFO_alertlist_cleared_successfully, "Alert list cleared successfully.")
        _SV(SID.ERROR_failed_to_download_alertlist_from_reader, "Failed to download alert list from reader!")
        _SV(SID.ERROR_failed_to_upload_alertlist_to_reader, "Failed to upload alert list to reader!")
        _SV(SID.ERROR_failed_to_clear_alertlist_in_reader, "Failed to clear alert list in reader!")
        _SV(SID.STATUS_download_alertlist, "download alert list...")
        _SV(SID.STATUS_upload_alerlist, "upload alert list...")
        _SV(SID.STATUS_clearing_alertlist_in_reader, "clearing alertlist in reader...")

        _SV(SID.DIALOG_TITLE_edit_selected_alert, "Edit selected alert")
        _SV(SID.DIALOG_TITLE_create_new_alert, "Create new alert")
        _SV(SID.DIALOG_TITLE_save_alertlist, "Save Alertlist")
        _SV(SID.DIALOG_TITLE_load_alertlist, "Load Alertlist")
        _SV(SID.DIALOG_TITLE_export_alertlist, "Export Alertlist")
        _SV(SID.HINT_enter_new_alert_text, "Enter new alert message here")

        'LINKLIST STRINGS
        _SV(SID.CONFIRM_linklist_has_changed__save, "Linklist has changed!" & vbCrLf & "Do you want to save the changes?")
        _SV(SID.CONFIRM_clear_linklist_in_reader, "Do you want to clear the link list in the reader?")
        _SV(SID.INFO_linklist_in_reader_is_empty, "Link list in reader is empty.")
        _SV(SID.INFO_0_tags_received_from_reader, "{0} tags received from reader")
        _SV(SID.INFO_0_tags_uploaded_to_reader, "{0} tags uploaded to reader")
        _SV(SID.INFO_linkListUploadedToReader, "Link list successfully uploaded to reader.")
        _SV(SID.INFO_linklist_cleared_successfully, "Link list cleared successfully.")
        _SV(SID.ERROR_failed_to_download_linklist_from_reader, "Failed to download link list from reader!")
        _SV(SID.ERROR_failed_to_upload_linklist_to_reader, "Failed to upload link list to reader!")
        _SV(SID.ERROR_failed_to_clear_linklist_in_reader, "Failed to clear link list in reader!")
        _SV(SID.STATUS_downloadLinkList, "download link list...")
        _SV(SID.STATUS_uploadLinkList, "upload link list...")
        _SV(SID.STATUS_clearing_linklist_in_reader, "clearing linklist in reader...")
        ' The leading space and trailing colon are part of the stored value;
        ' _SID_p1(SID.WARNING_P1_double_numbers_skipped, 3) gives " 3 double number(s) detected
        ' and skipped:".
        _SV(SID.WARNING_P1_double_numbers_skipped, " %1 double number(s) detected and skipped:")
        ' The label texts end in a colon so that the tag number or value can be appended directly
        ' after them.
        _SV(SID.WARNING_tag_number_exists, "A tag with this number already exist:")
        _SV(SID.LABEL_vid, "vid:")
        _SV(SID.LABEL_alert, "alert:")
        _SV(SID.CONFIRM_replace_existing_tag, "Do you want to replace the existing tag?")
        _SV(SID.DIALOG_TITLE_edit_selected_tag, "Edit selected tag")
        _SV(SID.DIALOG_TITLE_create_new_tag, "Create new tag")
        _SV(SID.DIALOG_TITLE_save_linklist, "Save Linklist")
        _SV(SID.DIALOG_TITLE_load_linklist, "Open Linklist")
        _SV(SID.DIALOG_TITLE_export_linklist, "Export Linklist")
        ' "0.484" is added only when one of the two settings flags is true. When both are false
        ' the key is absent, and _SID(SID.DIALOG_TITLE_export_taskdata) returns "" as long as
        ' getCaption yields Nothing for a missing key.
        If myAppSettings.FeatureTasksEnabled OrElse myAppSettings.todo_enableFeatureTaskData Then
            _SV(SID.DIALOG_TITLE_export_taskdata, "Export Task Data")
        End If

        ' Registration goes on unconditionally after the task-data title, so the feature flags
        ' affect only that one entry.
        _SV(SID.DIALOG_TITLE_import_linklist, "Import into Linklist")
        _SV(SID.HINT_enter_country_code, "Country Code")
        _SV(SID.HINT_enter_tagnumber, "Tag Number")

        'MEMORY DATA STRINGS
        _SV(SID.CONFIRM_clear_all_recorded_data_in_reader, "Do you want to clear all recorded data in the reader?")
        _SV(SID.INFO_memory_in_reader_is_empty, "Memory in reader is empty.")
        _SV(SID.INFO_0_records_received_from_reader, "{0} records received from reader")
        _SV(SID.INFO_0_groups_from_reader_memory_received, "{0} groups from reader memory received")
        _SV(SID.INFO_recorded_data_cleared_successfully, "Recorded data in the reader erased successfully.")
        _SV(SID.ERROR_failed_to_download_recorded_data_from_reader, "Failed to download recorded data from reader!")
        _SV(SID.ERROR_failed_to_clear_memory_in_reader, "Failed to clear memory in reader!")
        _SV(SID.STATUS_download_recorded_data, "download recorded data...")
        _SV(SID.STATUS_get_groups_from_reader_memory, "get groups from reader memory...")
        _SV(SID.STATUS_clearing_recorded_data_in_reader, "erasing recorded data in reader...")
        ' The group number goes into {0} by String.Format; the _SID_p1 helper would leave this
        ' text unchanged.
        _SV(SID.STATUS_get_data_from_group_0, "get data from group {0}...")
        _SV(SID.DIALOG_TITLE_save_recorded_data, "Save Recorded Data")
        _SV(SID.DIALOG_TITLE_export_recorded_data, "Export Recorded Data")


        ' COMMON STRINGS
        _SV(SID.TEXT_x_seconds, "%1 sec")
        ' _SID_p1(SID.TEXT_x_seconds, 30) gives "30 sec", and _SID_p1(SID.TEXT_x_minutes, 5) gives
        ' "5 min".
        _SV(SID.TEXT_x_minutes, "%1 min")


        'SYSTEM SETTINGS DIALOG 
        _SV(SID.INFO_device_configuration_read_successfully, "device configuration read successfully")
        _SV(SID.INFO_device_configuration_updated_successfully, "device configuration updated successfully")
        _SV(SID.ERROR_failed_to_read_device_configuration, "failed to read device configuration")
        _SV(SID.ERROR_failed_to_set_device_configuration, "failed to set device configuration")
        _SV(SID.STATUS_reading_configuration_from_device, "reading configuration from device...")
        _SV(SID.STATUS_writing_configuration_to_device, "writing configuration to device...")
        _SV(SID.DIALOG_TITLE_save_readers_settings, "Save Reader Settings")
        _SV(SID.DIALOG_TITLE_load_readers_settings, "Load Reader Settings")

        'SELECTION LISTS
        _SV(SID.INFO_0_selectionlists_uploaded_to_reader, "{0} selection lists uploaded to reader")
        _SV(SID.INFO_selectionListsListUploadedToReader, "Selection lists successfully uploaded to reader.")
        _SV(SID.ERROR_failed_to_upload_selectionlists_to_reader, "Failed to upload selection lists to reader!")
        _SV(SID.STATUS_uploadSelectionLists, "upload selection lists...")

        'TASK DATA STRINGS
        _SV(SID.CONFIRM_tasksproject_has_changed_save, "Tasks (lists) changed!" & vbCrLf & "Do you want to save the changes?")
        _SV(SID.CONFIRM_clear_taskdata_in_reader, "This will delete all task data from the reader! Are you sure you wish to continue?")
        ' The & vbCrLf & concatenation is evaluated before storage, so the table holds a single
        ' value that contains a CR LF line break and appears as two lines in a message box.
        _SV(SID.CONFIRM_upload_tasks_to_reader, "This will erase all task data in the reader!" & vbCrLf & "Are you sure you want to continue?")
        _SV(SID.INFO_no_taskdata_in_reader, "No task data stored in reader")
        _SV(SID.INFO_tasksUploadedToReader, "Tasks successfully uploaded to reader")
        ' Filled by _SID_p1_p2; for 5 tasks and 2 lists the result is "5 tasks and 2 lists
        ' successfully uploaded to reader.".
        _SV(SID.INFO_p1_tasks_and_p2_lists_uploadedToReader, "%1 tasks and %2 lists successfully uploaded to reader.")
        _SV(SID.INFO_taskdata_erased_successfully, "Task data erased successfully.")
        _SV(SID.ERROR_failed_to_upload_tasks_to_reader, "Failed to upload tasks to reader!")
        _SV(SID.ERROR_failed_to_clear_taskdata_from_reader, "Failed to erase task data from reader!")
        _SV(SID.ERROR_failed_to_download_taskdata_from_reader, "Failed to download task data from reader!")
        _SV(SID.STATUS_initTaskDefinitions, "init reader...")
        _SV(SID.STATUS_download_taskdata, "download tasks...")
        _SV(SID.STATUS_uploadTasks, "upload tasks...")
        _SV(SID.STATUS_erasing_taskdata_from_reader, "erasing task data from reader...")
        _SV(SID.DIALOG_TITLE_edit_selected_option, "Edit selected option")
        _SV(SID.DIALOG_TITLE_create_new_option, "Add new option")

        _SV(SID.DIALOG_TITLE_load_taskProject, "Load Tasks")
        _SV(SID.HINT_enter_new_option_text, "Enter new option name here")

        'CONSTANTS

        _SV(SID.MSGBOX_TITLE_error, "Error")
        _SV(SID.MSGBOX_TITLE_info, "Info")
        _SV(SID.MSGBOX_TITLE_please_confirm, "Please confirm")
        ' The trailing space lets the numeric error code be appended directly after the prompt.
        _SV(SID.MSGBOX_ERROR_PROMPT_error_code, "error code ")
        _SV(SID.ERROR_wrong_file_type, "Wrong file type!")
        _SV(SID.ERROR_failed_to_open_comport, "failed to open port")
        ' The model is inserted at %1, through getCaption_p1("0.1103", model) when it is text or
        ' through _SID_p1 when it is a number.
        _SV(SID.ERROR_wrong_reader_model_x, "Wrong reader model (%1)!")
        _SV(SID.ERROR_file_not_found, "File not found!")
        _SV(SID.STATUS_waitingForConnection, "waiting for connection...")
        _SV(SID.STATUS_starting_connection, "starting connection...")
        _SV(SID.STATUS_connected, "connected")
        _SV(SID.STATUS_not_connected, "not connected")
        _SV(SID.STATUS_requesting_reader_version, "requesting reader version...")
        _SV(SID.STATUS_could_not_open_P1, "could not open %1")
        _SV(SID.LABEL_serial_no, "SerialNo:")
        _SV(SID.LABEL_firmware, "Firmware:")
        _SV(SID.LABEL_taskmode, "Taskmode:")

        'file type names
        _SV(SID.FILEFILTER_fileType_all, "All files")
        ' These entries are only the descriptive names for file dialogs; the matching "*.ext"
        ' patterns are not stored with them.
        _SV(SID.FILEFILTER_fileType_alertlist, "SelveRix Alertlist")
        _SV(SID.FILEFILTER_fileType_linklist, "SelveRix Linklist")
        _SV(SID.FILEFILTER_fileType_reader_settings, "SelveRix Readersettings")
        _SV(SID.FILEFILTER_fileType_recorded_data, "SelveRix Memory")
        _SV(SID.FILEFILTER_fileType_text, "Text")
        _SV(SID.FILEFILTER_fileType_text_csv, "Text (CSV)")
        _SV(SID.FILEFILTER_fileType_task_definitions, "Task Project")
        _SV(SID.FILEFILTER_fileType_csv, "Comma separated file (CSV)")

        ' file
        _SV(SID.FILEFILTER_recorded_data, "Text File (*.txt)|*.txt|csv files (*.csv)|*.csv|All files (*.*)|*.*")

        ' export
        _SV(SID.FILENAME_export_alertList, EXPORT_FILENAME_ALERTLIST)
        _SV(SID.FILENAME_export_linkList, EXPORT_FILENAME_LINKLIST)
        _SV(SID.FILENAME_export_memory, EXPORT_FILENAME_MEMORY)

        ' The task-data template holds %1 as well as the date tokens. _SID_p1 or getCaption_p1
        ' replaces only the %1 occurrence, and the other %...% tokens stay in the returned text.
        _SV(SID.FILENAME_export_taskdata, EXPORT_FILENAME_TASKDATA)


        _SV(SID.STATUS_exporting_to_excel, "export data to excel...")
        ' The vbCrLf splits the stored message into a short first line and an explanation on the
        ' second.
        _SV(SID.ERROR_excel_not_found, "Excel not found!" & vbCrLf & "'Export to Excel' requires Excel to be installed on the computer.")
        ' EXCEL EXPORT
        _SV(SID.CAPTION_excel_cell_group_separator, "GROUP SEPARATOR")

        'PARAMETER CAPTIONS FOR READER SETTINGS
        set_default_strings_readerSettings()
        ' these are captions for the options dialog
        addStringToCaptionTable(SK_caption_options_window, "SelveRix Options")
        ' From here on keys are SK_ strings passed directly to addStringToCaptionTable without the
        ' "0." prefix, so SK_caption_options_window is stored under "16.0".
        addStringToCaptionTable(SK_tv_data_display_options, "Data Display Options")
        addStringToCaptionTable(SK_tv_data_display_options_alertlist, "Alerlist")
        addStringToCaptionTable(SK_tv_data_display_options_linklist, "Linklist")
        addStringToCaptionTable(SK_tv_data_display_options_memory, "Recorded Data")
        addStringToCaptionTable(SK_tv_data_export_options, "Data Export Options")
        addStringToCaptionTable(SK_tv_data_export_options_alertlist, "Alerlist")
        addStringToCaptionTable(SK_tv_data_export_options_linklist, "Linklist")
        addStringToCaptionTable(SK_tv_export_options_memory, "Recorded Data")
        addStringToCaptionTable(SK_tv_reader_settings_options, "Reader Settings Options")

        addStringToCaptionTable(SK_tv_program_update_options, "Program Update Options")

        ' The task-data export option caption is registered unconditionally, unlike the export
        ' dialog title guarded by the feature flags above.
        addStringToCaptionTable(SK_tv_export_options_taskdata, "Taskdata")

        ' captions for fields in sequence listview 
        addStringToCaptionTable(SK_lv_sequence_field_seq_no, "Seq.No. (1,2,3...)")
        ' The listview field captions occupy "16.200.0" to "16.211.0" in the options-window range.
        addStringToCaptionTable(SK_lv_sequence_field_eid, "EID (Electronic ID)")
        addStringToCaptionTable(SK_lv_sequence_field_vid, "VID (Visual ID)")
        addStringToCaptionTable(SK_lv_sequence_field_alert_no, "Alert Number")
        addStringToCaptionTable(SK_lv_sequence_field_alert_text, "Alert Text")
        addStringToCaptionTable(SK_lv_sequence_field_tagtype, "Tagtype")
        addStringToCaptionTable(SK_lv_sequence_field_date, "Date")
        addStringToCaptionTable(SK_lv_sequence_field_time, "Time")
        addStringToCaptionTable(SK_lv_sequence_field_jdWeight, "Weight")
        addStringToCaptionTable(SK_lv_sequence_field_jdBarcode, "Barcode")
        addStringToCaptionTable(SK_lv_sequence_field_jdBarcodetype, "BC Type")
        addStringToCaptionTable(SK_lv_sequence_field_jdTemperature, "Temp")
        'examples
        addStringToCaptionTable(SK_lv_example_alert_1, "Sell")
        ' The example texts shown in the options window are stored under "16.220.0" to "16.223.0".
        addStringToCaptionTable(SK_lv_example_alert_2, "Bring to Pen 7")
        addStringToCaptionTable(SK_lv_example_alert_3, "Dangerous Animal!")
        addStringToCaptionTable(SK_lv_example_vid_1, "blue cow")

        ' as above but for app specifc captions 
        addStringToCaptionTable(SK_status_alertlist_p1_items, "%1 items")
        ' The alert, link and memory windows all use the suffixes 200 and 201, but under the
        ' prefixes "4.", "3." and "2.", so the keys differ ("4.200" against "3.200").
        ' getCaption_p1 fills only %1; this module has no key-based helper for %2, so the caller
        ' replaces %2 in the result.
        addStringToCaptionTable(SK_status_alertlist_p1_items_p2_selected, "%1 items / %2 selected") 'p1=itemcount, p2= selected items
        addStringToCaptionTable(SK_status_linklist_p1_items, "%1 items")
        addStringToCaptionTable(SK_status_linklist_p1_items_p2_selected, "%1 items / %2 selected") 'p1=itemcount, p2= selected items
        addStringToCaptionTable(SK_status_memory_p1_groups, "%1 groups")
        addStringToCaptionTable(SK_status_memory_p1_groups_p2_selected, "%1 groups/ %2 selected") 'p1=itemcount, p2= selected items
        addStringToCaptionTable(SK_status_memory_p1_records, "%1 records")
        addStringToCaptionTable(SK_status_memory_p1_records_p2_selected, "%1 records/ %2 selected") 'p1=itemcount, p2= selected items

        ' captions for firmware update window
        addStringToCaptionTable(SK_caption_firmwareupdate_window, "SelveRix Firmware Updater")
        addStringToCaptionTable(SK_info_firmwareupdate_newer, "(newer)")
        addStringToCaptionTable(SK_info_firmwareupdate_older, "(older)")
        addStringToCaptionTable(SK_errorMsg_firmwareupdate_failed, "Update failed!")
        addStringToCaptionTable(SK_status_switchingReaderToMsdMode, "switching reader to drive access mode...")
        addStringToCaptionTable(SK_status_copyingUpdateFileToReader, "copying update file to reader...")
        addStringToCaptionTable(SK_status_waitingForReaderReconnect, "waiting for reader reconnect...")
        ' Only the token "%1" is replaced, and the final percent sign stays as text:
        ' getCaption_p1(SK_status_updatingFirmwareP1, "40") gives "updating firmware 40%".
        addStringToCaptionTable(SK_status_updatingFirmwareP1, "updating firmware %1%")
        addStringToCaptionTable(SK_status_checkingNewFirmwareVersion, "checking new firmware version")

        ' captions for linklist import windows
        addStringToCaptionTable(SK_caption_import_doubles_to_linklist_window, "Import into Linklist")
        addStringToCaptionTable(SK_caption_import_linklist_csv_assistant_window, "Import data to Linklist")

        ' These four options for the update schedule share the options-window prefix and are
        ' stored as "16.61.2" to "16.61.5".
        addStringToCaptionTable(SK_program_update_never, "Never")
        addStringToCaptionTable(SK_program_update_always, "Every time the program starts")
        addStringToCaptionTable(SK_program_update_weekly, "Once a week")
        addStringToCaptionTable(SK_program_update_monthly, "Once a month")

        addStringToCaptionTable(SK_column_header_import_linklist_CC, "CC")
        addStringToCaptionTable(SK_column_header_import_linklist_NID, "NID")
        ' Stored under "20.800"; the text is a literal marker string, kept the same as any other
        ' caption.
        addStringToCaptionTable(SK_import_marker_invalid_value, "#VALUE!")
        addStringToCaptionTable(SK_import_linklist_error_in_line, "Error in line %1")
        addStringToCaptionTable(SK_import_linklist_import_aborted, "Import aborted")
        addStringToCaptionTable(SK_import_linklist_invalid_import_data, "Invalid import data")


        'software update window
        addStringToCaptionTable(SK_software_update_connecting_server, "connecting to server...")
        addStringToCaptionTable(SK_software_update_download_update_package, "download update package...")
        addStringToCaptionTable(SK_software_update_new_software_available, "There is a new software version available")
        addStringToCaptionTable(SK_software_update_no_new_software_available, "There are no new versions available at the moment")
        addStringToCaptionTable(SK_software_update_application_up_to_date, "Your application is up to date")
        addStringToCaptionTable(SK_software_update_my_version_p1, "Your application version: %1")
        addStringToCaptionTable(SK_software_update_latest_version_p1, "Latest version: %1")
        addStringToCaptionTable(SK_software_update_extracting_setup_files, "extracting setup files...")
        addStringToCaptionTable(SK_software_update_starting_installer, "starting installer...")
        addStringToCaptionTable(SK_software_update_installer_not_found, "installer not found...")
        addStringToCaptionTable(SK_software_update_checking_zip_file, "checking package id...")
        ' The software update window title is added last, after its status messages; order matters
        ' only if two calls use the same key, in which case the first value stays.
        addStringToCaptionTable(SK_caption_software_update_window, "SelveRix Software Updater")


    End Sub


    ''' <summary>
    ''' Every entry passes through this single Add into the shared captionTable. When Add throws,
    ''' for example for a key that is already present, the exception is caught and shown in a
    ''' critical message box. registerStrings then continues with the next string, and the table
    ''' keeps whatever it held before.
    ''' </summary>
    Public Sub addStringToCaptionTable(key As String, value As String)
        Try
            captionTable.Add(key, value)
        Catch ex As Exception
            ' The box text lists the exception message, the key, the new value and the entry
            ' already stored under the key, so the two values that compete for one key can be
            ' compared.
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(ex.Message)
            sb.AppendFormat("Key={0}", key).AppendLine()
            sb.AppendFormat("value={0}", value).AppendLine()
            sb.AppendFormat("key={0}", key).AppendLine()
            sb.AppendFormat("existing item (if any)={0}", captionTable(key))
            MsgBox(sb.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    'add a string to the table with key prefixed with "0."
    Private Sub _SV(ByVal stringId As SID, ByVal value As String)
        ' _build_string_key supplies the "0." prefix, so every SID-based string lands in the "0."
        ' range and never meets the SK_ keys, which start with other numbers.
        modStrings.addStringToCaptionTable(_build_string_key(stringId), value)
    End Sub

    ''' <summary>
    ''' The prefix and id are joined with a dot; for example _PSV("16", "11.2", text) writes key
    ''' "16.11.2", the same key as SK_eid_display_format_nlis. Such a call and a direct SK_
    ''' registration would therefore compete for one entry.
    ''' </summary>
    Public Sub _PSV(ByVal prefix As String, ByVal stringId As String, ByVal value As String)
        modStrings.addStringToCaptionTable(prefix & "." & stringId, value)
    End Sub

    'return string for message sid,
    Public Function _SID(ByVal stringId As SID) As String
        ' getCaption is given the same "0.<value>" key that _SV used when storing, so registration
        ' and lookup agree only while both go through _build_string_key.
        Dim s As String = getCaption(_build_string_key(stringId))
        If s Is Nothing Then Return ""
        Return s
    End Function

    ''' <summary>
    ''' The &amp; operator converts both the integer 0 and the enum's underlying number to text, so
    ''' SID.ERROR_file_not_found (1104) becomes "0.1104". The literal 0 is written here directly
    ''' rather than taken from PREFIX_MESSAGE_STRINGS, so the two have to be kept in step by hand.
    ''' </summary>
    Private Function _build_string_key(stringId As SID) As String
        Return 0 & "." & stringId 'prefix all keyIds with 0,
    End Function

    ''' <summary>
    ''' Takes a full key and a text value. Every "%1" in the caption is replaced, and a Nothing
    ''' result from getCaption becomes "".
    ''' </summary>
    Public Function getCaption_p1(key As String, p1 As String) As String
        Dim s As String = getCaption(key)
        If s Is Nothing Then Return ""
        Return s.Replace("%1", p1)
    End Function

    'return string for message sid and replace the items %1 and %2 with the p1 and p2 values
    Public Function _SID_p1(ByVal stringId As SID, ByVal p1 As Integer) As String
        ' p1 is an Integer turned into its decimal text for Replace:
        ' _SID_p1(SID.STATUSBAR_data_received_p1, 25) gives "data received(25)". Texts written
        ' with {0} come back unchanged.
        Dim s As String = getCaption(_build_string_key(stringId))
        If s Is Nothing Then Return ""
        Return s.Replace("%1", p1)
    End Function
    ''' <summary>
    ''' %1 is replaced first and %2 second;
    ''' _SID_p1_p2(SID.INFO_p1_tasks_and_p2_lists_uploadedToReader, 3, 1) gives "3 tasks and 1 lists
    ''' successfully uploaded to reader.".
    ''' </summary>
    Public Function _SID_p1_p2(ByVal stringId As SID, ByVal p1 As Integer, ByVal p2 As Integer) As String
        Dim s As String = getCaption(_build_string_key(stringId))
        If s Is Nothing Then Return ""
        Return s.Replace("%1", p1).Replace("%2", p2)
    End Function

    ' device parameters 
    'parameter loadcapion uses first "0" as key prefix
    Public Const PREFIX_MESSAGE_STRINGS As Integer = 0

    ' all other captions 
    Private Const PREFIX_FOR_OPTIONS_WINDOW As String = "16."

    ' no properties, (non form control captions, not translated)
    Public Const SK_caption_options_window As String = PREFIX_FOR_OPTIONS_WINDOW + "0"   '#1600

    '     16.1xx treeview items 
    ' 
    '     16.11.x EID display formats
    Public Const SK_eid_display_format_nlis As String = PREFIX_FOR_OPTIONS_WINDOW + "11.2" '#1604
    ''' <summary>
    ''' registerStrings adds nothing under "16.11.x", so these EID-format keys must be put into
    ''' captionTable by another call, such as _PSV or addStringToCaptionTable, before they are
    ''' looked up.
    ''' </summary>
    Public Const SK_eid_display_format_ascii15 As String = PREFIX_FOR_OPTIONS_WINDOW + "11.3" '#1603
    Public Const SK_eid_display_format_ascii16 As String = PREFIX_FOR_OPTIONS_WINDOW + "11.4" '#1605
    Public Const SK_eid_display_format_iso24631 As String = PREFIX_FOR_OPTIONS_WINDOW + "11.5" '#1608
    Public Const SK_eid_display_format_isolong As String = PREFIX_FOR_OPTIONS_WINDOW + "11.6"
    Public Const SK_eid_display_format_hex As String = PREFIX_FOR_OPTIONS_WINDOW + "11.7" '#1607
    '     16.110 
    Public Const SK_tv_data_display_options As String = PREFIX_FOR_OPTIONS_WINDOW + "110.0"

    ' display options for different data types 
    Public Const SK_tv_data_display_options_memory As String = PREFIX_FOR_OPTIONS_WINDOW + "111.0"
    ''' <summary>
    ''' Keys are compared as whole strings, so "16.111.0" here and "16.11.x" above do not clash even
    ''' though they share leading digits.
    ''' </summary>
    Public Const SK_tv_data_display_options_linklist As String = PREFIX_FOR_OPTIONS_WINDOW + "112.0"
    Public Const SK_tv_data_display_options_alertlist As String = PREFIX_FOR_OPTIONS_WINDOW + "113.0"

    ' export options for different data types 
    Public Const SK_tv_data_export_options As String = PREFIX_FOR_OPTIONS_WINDOW + "114.0"

    ''' <summary>
    ''' The export option entries continue the 11x.0 series: "16.115.0" to "16.117.0", then the
    ''' reader settings and task data entries at 118 and 119.
    ''' </summary>
    Public Const SK_tv_export_options_memory As String = PREFIX_FOR_OPTIONS_WINDOW + "115.0"
    Public Const SK_tv_data_export_options_linklist As String = PREFIX_FOR_OPTIONS_WINDOW + "116.0"
    Public Const SK_tv_data_export_options_alertlist As String = PREFIX_FOR_OPTIONS_WINDOW + "117.0"

    Public Const SK_tv_reader_settings_options As String = PREFIX_FOR_OPTIONS_WINDOW + "118.0"
    Public Const SK_tv_export_options_taskdata As String = PREFIX_FOR_OPTIONS_WINDOW + "119.0"
    ''' <summary>
    ''' "16.120.0" is the last tree item key in the series that began at "16.110.0".
    ''' </summary>
    Public Const SK_tv_program_update_options As String = PREFIX_FOR_OPTIONS_WINDOW + "120.0"

    '     16.2xx listview item texts 
    ' labels for the listviews. alert- and linklist displayfield labels
    Public Const SK_lv_sequence_field_seq_no As String = PREFIX_FOR_OPTIONS_WINDOW + "200.0"
    ''' <summary>
    ''' Field captions use consecutive suffixes from 200.0 to 211.0; a new field would take 212.0 to
    ''' stay below the example entries that start at 220.0.
    ''' </summary>
    Public Const SK_lv_sequence_field_eid As String = PREFIX_FOR_OPTIONS_WINDOW + "201.0"
    Public Const SK_lv_sequence_field_vid As String = PREFIX_FOR_OPTIONS_WINDOW + "202.0"
    Public Const SK_lv_sequence_field_alert_no As String = PREFIX_FOR_OPTIONS_WINDOW + "203.0"
    Public Const SK_lv_sequence_field_alert_text As String = PREFIX_FOR_OPTIONS_WINDOW + "204.0"
    Public Const SK_lv_sequence_field_tagtype As String = PREFIX_FOR_OPTIONS_WINDOW + "205.0"
    Public Const SK_lv_sequence_field_date As String = PREFIX_FOR_OPTIONS_WINDOW + "206.0"
    Public Const SK_lv_sequence_field_time As String = PREFIX_FOR_OPTIONS_WINDOW + "207.0"
    Public Const SK_lv_sequence_field_jdWeight As String = PREFIX_FOR_OPTIONS_WINDOW + "208.0"
    Public Const SK_lv_sequence_field_jdBarcode As String = PREFIX_FOR_OPTIONS_WINDOW + "209.0"
    Public Const SK_lv_sequence_field_jdBarcodetype As String = PREFIX_FOR_OPTIONS_WINDOW + "210.0"
    Public Const SK_lv_sequence_field_jdTemperature As String = PREFIX_FOR_OPTIONS_WINDOW + "211.0"

    ''' <summary>
    ''' The examples sit at 220.0 and above, which leaves a gap after the field captions.
    ''' </summary>
    Public Const SK_lv_example_alert_1 As String = PREFIX_FOR_OPTIONS_WINDOW + "220.0"
    Public Const SK_lv_example_alert_2 As String = PREFIX_FOR_OPTIONS_WINDOW + "221.0"
    Public Const SK_lv_example_alert_3 As String = PREFIX_FOR_OPTIONS_WINDOW + "222.0"
    Public Const SK_lv_example_vid_1 As String = PREFIX_FOR_OPTIONS_WINDOW + "223.0"

    ' #### window specific caption keys
    Private Const PREFIX_FOR_ALERTLIST_WINDOW As String = "4."
    ''' <summary>
    ''' The alert list window uses prefix "4.", giving "4.200" for the item count and "4.201" for
    ''' the count together with the selection.
    ''' </summary>
    Public Const SK_status_alertlist_p1_items As String = PREFIX_FOR_ALERTLIST_WINDOW + "200"
    Public Const SK_status_alertlist_p1_items_p2_selected As String = PREFIX_FOR_ALERTLIST_WINDOW + "201" 'p1=itemcount, p2= selected items

    ' #### window specific caption keys
    Private Const PREFIX_FOR_LINKLIST_WINDOW As String = "3."
    ''' <summary>
    ''' The link list window reuses suffixes 200 and 201 under prefix "3.".
    ''' </summary>
    Public Const SK_status_linklist_p1_items As String = PREFIX_FOR_LINKLIST_WINDOW + "200"
    Public Const SK_status_linklist_p1_items_p2_selected As String = PREFIX_FOR_LINKLIST_WINDOW + "201" 'p1=itemcount, p2= selected items

    ' #### window specific caption keys
    Private Const PREFIX_FOR_MEMORY_WINDOW As String = "2."
    ''' <summary>
    ''' The memory window has four entries under "2.": 200 and 201 for groups, 202 and 203 for
    ''' records.
    ''' </summary>
    Public Const SK_status_memory_p1_groups As String = PREFIX_FOR_MEMORY_WINDOW + "200"
    Public Const SK_status_memory_p1_groups_p2_selected As String = PREFIX_FOR_MEMORY_WINDOW + "201" 'p1=itemcount, p2= selected items
    Public Const SK_status_memory_p1_records As String = PREFIX_FOR_MEMORY_WINDOW + "202"
    Public Const SK_status_memory_p1_records_p2_selected As String = PREFIX_FOR_MEMORY_WINDOW + "203" 'p1=itemcount, p2= selected items

    '' firmware update window
    Private Const PREFIX_FOR_FIRMWAREUPDATE_WINDOW As String = "18."

    ''' <summary>
    ''' Under "18.", the window title is at 0, the short info and error texts at 1 to 3, and the
    ''' status steps at 901 to 905.
    ''' </summary>
    Public Const SK_caption_firmwareupdate_window As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "0"
    Public Const SK_info_firmwareupdate_newer As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "1"
    Public Const SK_info_firmwareupdate_older As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "2"
    Public Const SK_errorMsg_firmwareupdate_failed As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "3"

    Public Const SK_status_switchingReaderToMsdMode As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "901"
    Public Const SK_status_copyingUpdateFileToReader As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "902"
    Public Const SK_status_waitingForReaderReconnect As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "903"
    Public Const SK_status_updatingFirmwareP1 As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "904"
    Public Const SK_status_checkingNewFirmwareVersion As String = PREFIX_FOR_FIRMWAREUPDATE_WINDOW + "905"

    ' #### window specific caption keys
    Private Const PREFIX_FOR_IMPORT_DOUBLES_TO_LINKLIST_WINDOW As String = "19."

    ''' <summary>
    ''' The import-doubles window has only its title, at "19.0".
    ''' </summary>
    Public Const SK_caption_import_doubles_to_linklist_window As String = PREFIX_FOR_IMPORT_DOUBLES_TO_LINKLIST_WINDOW + "0"

    ' #### window specific caption keys
    Private Const PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW As String = "20."

    ''' <summary>
    ''' The import assistant window keeps its title at "20.0", column headers at 34 and 35, the
    ''' value marker at 800 and messages from 900 up.
    ''' </summary>
    Public Const SK_caption_import_linklist_csv_assistant_window As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "0"

    ''' <summary>
    ''' The column headers are stored as "20.34" and "20.35"; their text is the short column name.
    ''' </summary>
    Public Const SK_column_header_import_linklist_CC As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "34"
    Public Const SK_column_header_import_linklist_NID As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "35"

    ''' <summary>
    ''' The marker text is stored at "20.800" like any other caption.
    ''' </summary>
    Public Const SK_import_marker_invalid_value As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "800"

    ''' <summary>
    ''' The import messages run from "20.900" to "20.902"; only the first one has a %1 slot.
    ''' </summary>
    Public Const SK_import_linklist_error_in_line As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "900"
    Public Const SK_import_linklist_import_aborted As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "901"
    Public Const SK_import_linklist_invalid_import_data As String = PREFIX_FOR_IMPORT_LINKLIST_ASSISTANT_WINDOW + "902"

    ''' <summary>
    ''' The update schedule choices belong to the options window, so they take its "16." prefix
    ''' rather than the software update prefix.
    ''' </summary>
    Public Const SK_program_update_never As String = PREFIX_FOR_OPTIONS_WINDOW + "61.2"
    Public Const SK_program_update_always As String = PREFIX_FOR_OPTIONS_WINDOW + "61.3"
    Public Const SK_program_update_weekly As String = PREFIX_FOR_OPTIONS_WINDOW + "61.4"
    Public Const SK_program_update_monthly As String = PREFIX_FOR_OPTIONS_WINDOW + "61.5"

    ' update
    Private Const PREFIX_FOR_SOFTWARE_UPDATE_WINDOW As String = "21."

    ''' <summary>
    ''' The software update window title is at "21.0", and its messages run from "21.900" to
    ''' "21.910".
    ''' </summary>
    Public Const SK_caption_software_update_window As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "0"

    'messages
    Public Const SK_software_update_connecting_server As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "900"
    ''' <summary>
    ''' These messages are registered with getCaption_p1-style %1 slots only in 905 and 906, which
    ''' take version text.
    ''' </summary>
    Public Const SK_software_update_download_update_package As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "901"
    Public Const SK_software_update_new_software_available As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "902"
    Public Const SK_software_update_no_new_software_available As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "903"
    Public Const SK_software_update_application_up_to_date As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "904"
    Public Const SK_software_update_my_version_p1 As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "905"
    Public Const SK_software_update_latest_version_p1 As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "906"
    Public Const SK_software_update_extracting_setup_files As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "907"
    Public Const SK_software_update_starting_installer As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "908"
    Public Const SK_software_update_installer_not_found As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "909"
    Public Const SK_software_update_checking_zip_file As String = PREFIX_FOR_SOFTWARE_UPDATE_WINDOW + "910"


    ' EXPORT FILE NAMES
    Private Const EXPORT_FILENAME_ALERTLIST = "alertlist_20%NYY%_%NMM%_%NDD%-%NHH%_%NNN%_%NSS%"
    ''' <summary>
    ''' The templates are private and reach other code only through the FILENAME_export_ ids that
    ''' registerStrings stores. The %...% tokens are kept in the table exactly as written here.
    ''' </summary>
    Private Const EXPORT_FILENAME_LINKLIST = "linklist_20%NYY%_%NMM%_%NDD%-%NHH%_%NNN%_%NSS%"
    ''' <summary>
    ''' The memory template uses a token family beginning %R, while the alert list, link list and
    ''' task data templates use %N.
    ''' </summary>
    Private Const EXPORT_FILENAME_MEMORY = "memory_20%RYY%_%RMM%_%RDD%-%RHH%_%RNN%_%RSS%"
    ''' <summary>
    ''' %1 comes first in this template, so getCaption_p1(key, value) or _SID_p1 fills it and leaves
    ''' the later tokens in place.
    ''' </summary>
    Private Const EXPORT_FILENAME_TASKDATA = "taskdata_%1_20%NYY%_%NMM%_%NDD%-%NHH%_%NNN%_%NSS%"

End Module
