''' <summary>
''' Holds the port list from modPortList.getSerialPortlist(True); scanComPorts refreshes it.
''' </summary>
Module modSerialPorts
    Public availableComports As ArrayList 'of comports
    Public Sub scanComPorts()
        availableComports = modPortList.getSerialPortlist(True)
    End Sub


End Module
