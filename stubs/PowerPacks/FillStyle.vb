' Stand-in for the library Microsoft.VisualBasic.PowerPacks, which cannot be had here; not part of the program.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>How the inside of a shape is painted. Only the two kinds the program needs.</summary>
    Public Enum FillStyle
        ''' <summary>The inside is not painted; only the outline shows.</summary>
        Transparent = 0
        ''' <summary>The inside is painted with FillColor.</summary>
        Solid = 1
    End Enum

End Namespace
