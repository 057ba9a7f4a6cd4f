''' <summary>
''' Maps a free-text server location to a flag image from the app's resources.
''' </summary>
Module getCountryFlag
    ''' <summary>
    ''' Matching is a case-insensitive substring test, so "Tokyo, Japan" gives the Japan flag. The
    ''' first key found wins, so reordering branches changes results for locations naming two keys.
    ''' A null location throws; an empty one gets the logo.
    ''' </summary>
    Public Function getFlag(ByVal location As String) As Image
        ' "united states" is tested before every other key, so a location naming a US state that
        ' shares a country's name, such as "Georgia, United States" or "New Mexico, United
        ' States", gets the US flag rather than the Georgia or Mexico flag further down.
        If location.ToLower.Contains("united states") = True Then
            Return My.Resources.usa
        ElseIf location.ToLower.Contains("ukraine") = True Then
            Return My.Resources.ukraine
        ElseIf location.ToLower.Contains("united kingdom") = True Then
            ' Because this test comes before the Ireland one, "Northern Ireland, United Kingdom"
            ' yields the UK flag and never reaches the Ireland branch.
            Return My.Resources.uk
        ElseIf location.ToLower.Contains("united arab emirates") = True Then
            Return My.Resources.uae
        ElseIf location.ToLower.Contains("turkey") = True Then
            Return My.Resources.turkey
        ElseIf location.ToLower.Contains("taiwan") = True Then
            Return My.Resources.taiwan
        ElseIf location.ToLower.Contains("switzerland") = True Then
            Return My.Resources.switzerland
        ElseIf location.ToLower.Contains("sweden") = True Then
            Return My.Resources.sweden
        ElseIf location.ToLower.Contains("singapore") = True Then
            Return My.Resources.singapore
        ElseIf location.ToLower.Contains("south korea") = True Then
            ' The key needs both words separated by one space, so "Korea" on its own matches
            ' nothing here and goes on through the remaining tests.
            Return My.Resources.southkorea
        ElseIf location.ToLower.Contains("spain") = True Then
            Return My.Resources.spain
        ElseIf location.ToLower.Contains("russia") = True Then
            Return My.Resources.russia
        ElseIf location.ToLower.Contains("romania") = True Then
            Return My.Resources.romania
        ElseIf location.ToLower.Contains("poland") = True Then
            Return My.Resources.poland
        ElseIf location.ToLower.Contains("panama") = True Then
            Return My.Resources.panama
        ElseIf location.ToLower.Contains("argentina") = True Then
            Return My.Resources.argentina
        ElseIf location.ToLower.Contains("australia") = True Then
            Return My.Resources.australia
        ElseIf location.ToLower.Contains("austria") = True Then
            Return My.Resources.austria
        ElseIf location.ToLower.Contains("belgium") = True Then
            Return My.Resources.belgium
        ElseIf location.ToLower.Contains("belize") = True Then
            Return My.Resources.belize
        ElseIf location.ToLower.Contains("benin") = True Then
            Return My.Resources.benin
        ElseIf location.ToLower.Contains("brazil") = True Then
            Return My.Resources.brazil
        ElseIf location.ToLower.Contains("canada") = True Then
            Return My.Resources.canada
        ElseIf location.ToLower.Contains("chile") = True Then
            Return My.Resources.chile
        ElseIf location.ToLower.Contains("france") = True Then
            Return My.Resources.france
        ElseIf location.ToLower.Contains("finland") = True Then
            Return My.Resources.finland
        ElseIf location.ToLower.Contains("denmark") = True Then
            Return My.Resources.denmark
        ElseIf location.ToLower.Contains("czech") = True Then
            ' Testing only the stem lets both "Czech Republic" and "Czechia" reach this flag.
            Return My.Resources.czechrepublic
        ElseIf location.ToLower.Contains("cyprus") = True Then
            Return My.Resources.cyprus
        ElseIf location.ToLower.Contains("cuba") = True Then
            Return My.Resources.cuba
        ElseIf location.ToLower.Contains("china") = True Then
            Return My.Resources.china
        ElseIf location.ToLower.Contains("norway") = True Then
            Return My.Resources.norway
        ElseIf location.ToLower.Contains("zealand") = True Then
            ' Only "zealand" is tested, so "New Zealand" matches, as does any other text
            ' containing that word.
            Return My.Resources.newzealand
        ElseIf location.ToLower.Contains("netherlands") = True Then
            Return My.Resources.netherlands
        ElseIf location.ToLower.Contains("mexico") = True Then
            Return My.Resources.mexico
        ElseIf location.ToLower.Contains("malaysia") = True Then
            Return My.Resources.malaysia
        ElseIf location.ToLower.Contains("luxembourg") = True Then
            Return My.Resources.luxembourg
        ElseIf location.ToLower.Contains("latvia") = True Then
            Return My.Resources.latvia
        ElseIf location.ToLower.Contains("japan") = True Then
            Return My.Resources.japan
        ElseIf location.ToLower.Contains("italy") = True Then
            Return My.Resources.italy
        ElseIf location.ToLower.Contains("ireland") = True Then
            ' Ireland is reached only when no earlier key matched, so a location that also names
            ' the United Kingdom has already returned above.
            Return My.Resources.ireland
        ElseIf location.ToLower.Contains("india") = True Then
            Return My.Resources.india
        ElseIf location.ToLower.Contains("hungary") = True Then
            Return My.Resources.hungary
        ElseIf location.ToLower.Contains("hongkong") = True Then
            ' The key has no space, so "Hong Kong" written as two words does not match here. It
            ' goes on to the Germany and Georgia tests and otherwise ends at the default image.
            Return My.Resources.hongkong
        ElseIf location.ToLower.Contains("germany") = True Then
            Return My.Resources.germany
        ElseIf location.ToLower.Contains("georgia") = True Then
            ' Georgia is the last key, so only text that contains none of the earlier names
            ' reaches it. When the text also names the United States, the test at the top catches
            ' it first.
            Return My.Resources.georgia
        Else
            ' Any text that contains no key, such as a spelling that is not listed, ends here with
            ' this one shared image. Callers therefore cannot tell an unrecognised location from a
            ' blank one by the result.
            Return My.Resources.garmefen
        End If
    End Function
End Module
