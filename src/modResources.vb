''' <summary>
''' Loads images from the labels of a FormResources instance into public module fields so the rest
''' of the program can use them by name, and converts images into Icon objects. The fields are
''' filled by their initializers before they are first read, in declaration order, starting with the
''' form instance they all read from. convBMPtoICO turns an image into an icon, either at the
''' image's own size or scaled to a given size. setReaderFormIcon in the remote-control module uses
''' it with the green and red circle images to mark reader forms.
''' </summary>
Module modResources
    ''' <summary>
    ''' Declared first because field initializers run in declaration order; placed below the image
    ''' fields, it would still be Nothing when they read its labels, and each of them would throw.
    ''' </summary>
    Private fResources As FormResources = My.Forms.FormResources

    ''' <summary>
    ''' Each field reads its label's Image property once; a later change to that label's Image
    ''' property is not reflected in the field.
    ''' </summary>
    Public image_memory_48 As Image = fResources.LabelMemorySmall.Image
    Public image_memory_128 As Image = fResources.LabelMemoryBig.Image
    Public image_linklist_48 As Image = fResources.LabelLinklistSmall.Image
    Public image_linklist_128 As Image = fResources.LabelLinklistBig.Image
    Public image_alertlist_48 As Image = fResources.LabelAlertlistSmall.Image
    Public image_alertlist_128 As Image = fResources.LabelAlertlistBig.Image
    Public image_connection_48 As Image = fResources.LabelConnectionSmall.Image
    Public image_connection_128 As Image = fResources.LabelConnectionBig.Image
    Public image_readerSettings_48 As Image = fResources.LabelReaderSettingsSmall.Image
    Public image_readerSettings_128 As Image = fResources.LabelReaderSettingsBig.Image
    Public image_programSettings_48 As Image = fResources.LabelProgramSettingsSmall.Image
    Public image_programSettings_128 As Image = fResources.LabelProgramSettingsBig.Image
    Public image_home_48 As Image = fResources.LabelHome48.Image
    Public image_taskdata_48 As Image = fResources.LabelTaskDataSmall.Image
    Public image_taskdefs_48 As Image = fResources.LabelTaskDefsSmall.Image
    Public image_selectionLists_48 As Image = fResources.LabelSelectionListsSmall.Image
    Public image_tasks_128 As Image = fResources.LabelTasksBig.Image
    Public image_sideMenuCollapsed As Image = fResources.LabelSideMenuCollapsed.Image
    Public image_sideMenuExpanded As Image = fResources.LabelSideMenuExpanded.Image
    Public image_menuFile_48 As Image = fResources.LabelMenuFile.Image
    Public image_menuItemSave_48 As Image = fResources.LabelMenuItemSave.Image
    Public image_menuItemLoad_48 As Image = fResources.LabelMenuItemLoad.Image
    Public image_menuItemLoad_16 As Image = fResources.LabelMenuItemFolder16.Image
    Public image_menuItemExportExcel_48 As Image = fResources.LabelMenuItemExportExcel.Image
    Public image_menuItemExportExcel_16 As Image = fResources.LabelMenuItemExportExcel16.Image
    Public image_menuItemExport_48 As Image = fResources.LabelMenuItemExport.Image
    Public image_menuItemExport_16 As Image = fResources.LabelMenuItemExport16.Image
    Public image_menuItemFile_16 As Image = fResources.LabelMenuItemFile16.Image
    Public image_menuItemDownloadGroups_48 As Image = fResources.LabelMenuItemDownloadGroups.Image
    Public image_menuItemDownloadAll_48 As Image = fResources.LabelMenuItemDownloadAll.Image
    Public image_menuItemShowAllSettings_48 As Image = fResources.LabelMenuItemShowAllSettings.Image
    Public image_menuItemExportRecordsNew_48 As Image = fResources.LabelMenuItemExportRecordsNew.Image
    Public image_menuItemExportRecordsAppend_48 As Image = fResources.LabelMenuItemExportRecordsAppend.Image
    Public image_buttonDownload_48 As Image = fResources.LabelButtonDownload.Image
    Public image_buttonUpload_48 As Image = fResources.LabelButtonUpload.Image
    Public image_buttonEraseList_48 As Image = fResources.LabelButtonEraseList.Image
    Public image_buttonSetClock_48 As Image = fResources.LabelButtonSetClock.Image
    Public image_iconTranslationTool_32 As Image = fResources.LabelIconTranslationTool.Image
    Public image_iconTranslationToolActive_32 As Image = fResources.LabelIconTranslationToolActive.Image
    Public image_iconLanguageSelect_48 As Image = fResources.LabelIconLanguageSelect2.Image
    Public image_iconLanguageSelect_32 As Image = fResources.LabelIconLanguageSelect.Image
    Public image_iconMonitor_32 As Image = fResources.LabelIconMonitor.Image
    Public image_iconMonitor_48 As Image = fResources.LabelIconMonitor48.Image
    Public image_iconCheckMarkGreen_32 As Image = fResources.LabelIconCheckmarkGreen.Image
    Public image_iconExitDoor_32 As Image = fResources.LabelIconExitDoor.Image
    Public image_iconUkFlag_32 As Image = fResources.LabelIconUkFlag.Image
    Public image_iconUserBlue_32 As Image = fResources.LabelIconUserBlue.Image
    Public image_iconArrowDownBlue_32 As Image = fResources.LabelIconArrowDownBlue.Image
    Public image_iconAdd32 As Image = fResources.LabelIconAdd32.Image
    Public image_iconDelete32 As Image = fResources.LabelIconDelete32.Image
    Public image_iconEdit32 As Image = fResources.LabelIconEdit32.Image
    Public image_iconPaste32 As Image = fResources.LabelIconPaste32.Image
    Public image_iconOptionsGear16 As Image = fResources.LabelOptionsGear16.Image
    Public image_programupdate_48 As Image = fResources.LabelIconProgramUpdate2.Image
    Public image_programupdateinterval_48 As Image = fResources.LabelIconProgramUpdateInterval2.Image
    Public image_menuItemUpdateNew_16 As Image = fResources.LabelMenuItemUpdateNew16.Image
    Public image_iconBell_16 As Image = fResources.LabelStatusBarButtonBell16.Image
    Public image_iconUpdateError32 As Image = fResources.LabelUpdateError.Image
    Public image_iconUpdateOk32 As Image = fResources.LabelUpdateOk.Image
    Public image_iconUpdateNew32 As Image = fResources.LabelUpdateNew.Image
    Public image_iconFilter_16 As Image = fResources.Label_menuItemDisplayFilter16.Image
    ''' <summary>
    ''' The green and red circles become the connected and disconnected icons on reader forms.
    ''' </summary>
    Public image_iconCircleGreen16 As Image = fResources.Label_circleGreen.Image
    Public image_iconCircleRed16 As Image = fResources.Label_circleRed.Image
    Public image_iconHome_24 As Image = fResources.LabelIconHome24.Image
    ''' <summary>
    ''' Uses the image's own size, so for example a 20x20 image gives a 20x20 icon; a Nothing image
    ''' throws as soon as its Size is read.
    ''' </summary>
    Public Function convBMPtoICO(ByVal theBMP As Image) As Icon
        ' save bmp to ico
        Return convBMPtoICO(theBMP, theBMP.Size)
    End Function
    Public Function convBMPtoICO(ByVal theBMP As Image, ByVal newSize As Size) As Icon
        ' New Bitmap(image, size) draws the image stretched to newSize; for example, 16x16 drawn
        ' to 32x32 doubles each side.
        Using myBitmap As New Bitmap(theBMP, newSize)
            ' GetHicon makes a separate icon handle, so the Using can dispose the bitmap on return
            ' while the returned Icon still draws from that handle.
            Return System.Drawing.Icon.FromHandle(myBitmap.GetHicon)
        End Using

    End Function
End Module
