' Stand-in for the HID library's DeviceAttributes: the attributes of the stand-in board,
' read from its device file (see HidControl.vb).
Public Class DeviceAttributes
    Public VENDOR_ID As Integer
    Public PRODUCT_ID As Integer
    Public VERSION_NUMBER As Integer
    Public STRUCTURE_SIZE As Integer
    Public FEATURE_REPORT_BYTE_LENGTH As Integer
    Public INPUT_REPORT_BYTE_LENGTH As Integer
    Public NUMBER_FEATURE_BUTTON_CAPS As Integer
    Public NUMBER_FEATURE_DATA_INDICES As Integer
    Public NUMBER_FEATURE_VALUE_CAPS As Integer
    Public NUMBER_INPUT_BUTTON_CAPS As Integer
    Public NUMBER_INPUT_DATA_INDICES As Integer
    Public NUMBER_INPUT_VALUE_CAPS As Integer
    Public NUMBER_LINK_COLLECTION_NODES As Integer
    Public NUMBER_OUTPUT_BUTTON_CAPS As Integer
    Public NUMBER_OUTPUT_DATA_INDICES As Integer
    Public NUMBER_OUTPUT_VALUE_CAPS As Integer
    Public OUTPUT_REPORT_BYTE_LENGTH As Integer
    Public USAGE As Integer
    Public USAGE_PAGE As Integer
End Class
