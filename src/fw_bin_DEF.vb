''' <summary>
''' The board's firmware image, handed to DLL_USB_INIT by PIC32接続.
''' The image itself is the board maker's and is not part of this source: this is a blank placeholder.
''' </summary>
Module fw_bin_DEF
    Public fw_bin_HEX As Byte() = New Byte() {}
End Module
