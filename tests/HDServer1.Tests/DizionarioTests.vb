Public Class DizionarioTests

    <Fact>
    Public Sub TextsFollowTheLanguage()
        Variabili.Language = "ENG"
        CaricaLabel_Dizionario()
        Assert.Equal("About", StringaTesto(3950))
        Variabili.Language = "ITA"
        CaricaLabel_Dizionario()
        Assert.Equal("Informazioni su", StringaTesto(3950))
        Variabili.Language = "XYZ"
        CaricaLabel_Dizionario()
        Assert.Equal("About", StringaTesto(3950))
    End Sub

End Class
