''' <summary>
''' Machine use as stored in Macchinario.tipoUt. A machine for custom use is the mixed-use one: it is
''' the only kind whose treatments keep their own machine minutes (plusMacchinari, see CreateApp and
''' ModificaTrattamento).
''' </summary>
Public Enum TipoUtenzaMacchinario
    MacchinarioCustom = Macchinario.TipoUtilizzoMacchinario.AdUsoMisto
End Enum
