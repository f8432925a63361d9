Public Class Wegis
    ' Main form of Estratti2DXF. ListaLayer, ListaEntita and ListaCase collect the DXF lines that
    ' Module1's writers make (layer table, entities, building outlines).

End Class
