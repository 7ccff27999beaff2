Imports System.Reflection

''' <summary>
''' Starts frmMain as its Load does after the licence prompts: its own LoadData and InitControl
''' load the shipped data and art, and the tests reach the views and handlers it builds.
''' </summary>
Friend Module Program
    Private Const ANY_MEMBER As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic
    Private gMain As frmMain

    Friend Function Main() As frmMain
        If gMain Is Nothing Then
            gMain = New frmMain
            Invoke(gMain, "LoadData")
            Invoke(gMain, "InitControl")
        End If
        Return gMain
    End Function

    Friend Function CountryView() As DataView
        Return CType(Field(Main, "gCountryView"), DataView)
    End Function

    Friend Function CityView() As DataView
        Return CType(Field(Main, "gCityView"), DataView)
    End Function

    Friend Function CountrySet() As DataSet
        Return CType(Field(Main, "gCountrySet"), DataSet)
    End Function

    Friend Function CitySet() As DataSet
        Return CType(Field(Main, "gCitySet"), DataSet)
    End Function

    Friend Function Place(ByVal iCity As String, ByVal iMoment As Date) As GEOCalculator.Location
        Return TimeCalculator.GetLocation(CountryView, CityView, iCity, iMoment)
    End Function

    ''' <summary>
    ''' Calls a member by name, handing on what it throws.
    ''' </summary>
    Friend Function Invoke(ByVal iTarget As Object, ByVal iMethod As String, ByVal ParamArray iArgs() As Object) As Object
        Try
            Return iTarget.GetType.GetMethod(iMethod, ANY_MEMBER).Invoke(iTarget, iArgs)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Friend Function Field(ByVal iTarget As Object, ByVal iName As String) As Object
        Return iTarget.GetType.GetField(iName, ANY_MEMBER).GetValue(iTarget)
    End Function

    Friend Sub SetField(ByVal iTarget As Object, ByVal iName As String, ByVal iValue As Object)
        iTarget.GetType.GetField(iName, ANY_MEMBER).SetValue(iTarget, iValue)
    End Sub

    ''' <summary>
    ''' Removes a file the program keeps in its Data folder, such as "Home".
    ''' </summary>
    Friend Sub Forget(ByVal iName As String)
        IO.File.Delete(GetFileName(iName))
    End Sub
End Module
