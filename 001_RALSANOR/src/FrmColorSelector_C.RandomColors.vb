' Produces colour choices as six-digit RRGGBB hex strings: a fixed white for text and a random
' opaque background colour.
Partial Friend Class FrmColorSelector_C
    Inherits BaseForm

#Region "Private Methods"

    ''' <summary>
    ''' The result has no leading #, matching the format of the background method.
    ''' </summary>
    Private Function GetForeColorRandom() As String

        ' Tous les textes seront en blanc

        Return "FFFFFF"

    End Function

    ' From : 0 = clair, 1 = moyen, 2 = foncé
    Private Function GetBackColorRandom(From As Integer) As String

        ' Alpha 255 makes ToArgb negative, so X6 yields eight digits, such as FF102030;
        ' Substring(2) drops the alpha to leave 102030.
        Return Drawing.Color.FromArgb(255,
                                      rnd.Next(255),
                                      rnd.Next(255),
                                      rnd.Next(255)).ToArgb.ToString("X6").Substring(2).ToUpper

    End Function

#End Region

End Class
