Namespace My.Resources

    'The program's own resources, embedded in the assembly beside this file.
    Friend Module Resources

        'The picture on frmMain. The art is missing, so the embedded PNG is a blank placeholder.
        Friend ReadOnly Property coffee_cup01() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("TA_Mapper.coffee_cup01.png"))
            End Get
        End Property
    End Module
End Namespace
