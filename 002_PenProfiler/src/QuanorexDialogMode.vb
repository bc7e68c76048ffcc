''' <summary>
''' An enumerator which represents the differents type of dialog 
''' </summary>
Public Enum QuanorexDialogMode
    ''' <summary>
    ''' The dialog is in the Import Mode
    ''' </summary>
    Import = 0

    ''' <summary>
    ''' A dialog mode in which the user wants to update an alredy downloaded CLO with some more accurated data.
    ''' </summary>
    Update = 1

    ''' <summary>
    ''' The dialog mode in which the application gives the chance to download the file downloaded from the diskXCLO website.
    ''' </summary>
    Download = 2

    ''' <summary>
    ''' The dialog mode in which file can be downloaded from the db and an explorer dialog is started
    ''' </summary>
    UpdateDb = 3

    ''' <summary>
    ''' The dialog mode in which an editable clo can be untarred on the usb pen
    ''' </summary>
    WriteOnUsb = 4

    ''' <summary>
    ''' This type represents a generic dialog. For example it can be utilized as an information note
    ''' </summary>
    SimpleDialog = 5

    ''' <summary>
    ''' The dialog mode in which the worked hour of the year can be set
    ''' </summary>
    SetHours = 6

    ''' <summary>
    ''' The dialog mode in which all the files and settings of the currently use clo will be deleted
    ''' </summary>
    EraseClo = 7

    ''' <summary>
    ''' A type of simple dialog without a quit button. It is utilized in certain phases of the communication with the sw
    ''' </summary>
    SimpleDialogWithoutQuitButton = 8

End Enum
