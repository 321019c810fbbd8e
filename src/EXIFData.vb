Partial Class BFR

    Partial Private Class EXIFData

        ''' <summary>
        ''' Reads the maker, model and date taken from the EXIF tags of the image at path. A tag
        ''' that is missing, or a file that is not an image, leaves its field empty. The bitmap is
        ''' disposed at once so the file is free to rename.
        ''' </summary>
        Public Sub New(ByVal path As String)
            myFile = path
            Try
                myBMP = New Bitmap(myFile)
            Catch ex As Exception
                Return
            End Try

            For Each P As Imaging.PropertyItem In myBMP.PropertyItems
                Select Case P.Id
                    Case MANUF
                        myManuf = TagText(P)
                    Case MODEL
                        myModel = TagText(P)
                    Case DATET
                        ' EXIF writes the date as "yyyy:MM:dd HH:mm:ss".
                        DateTime.TryParseExact(TagText(P), "yyyy:MM:dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, myDateT)
                End Select
            Next
            myBMP.Dispose()
        End Sub

        ' ASCII tags end with a NUL.
        Private Function TagText(ByVal P As Imaging.PropertyItem) As String
            Return System.Text.Encoding.ASCII.GetString(P.Value).TrimEnd(ChrW(0))
        End Function
    End Class
End Class
