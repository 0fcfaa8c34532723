Namespace Global.GB_Functions

    ''' <summary>Bild der Meldung von GBFunc.GBmsg.</summary>
    Public Enum MsgboxImage
        Critical
        Information
        Fragezeichen
        Softwarepaket
        ComputerGeschuetzt
        Computereinstellung
        Benutzer_2
    End Enum

    ''' <summary>Schaltflächen der Meldung von GBFunc.GBmsg.</summary>
    Public Enum GBMSGButton
        OkOnly
        YesNo
        OkCancel
    End Enum

End Namespace
