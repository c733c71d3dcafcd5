Imports Eltelix.AppFx.TelteTix.TemplateProxy

''' <summary>
''' Jobs 17-23, and 24-25 on this proxy: EltelixSecurePaymentTemplates as a caller uses it, against
''' the stand-in service.
''' </summary>
Public Class TemplateJobTests
    Implements IClassFixture(Of StandIn)

    ''' <summary>
    ''' xUnit shares one StandIn across every test in this class, so templates created by one test
    ''' stay in the service for the others, and the request log gathers lines from all of them.
    ''' </summary>
    Private ReadOnly _standIn As StandIn
    Private ReadOnly _proxy As EltelixSecurePaymentTemplates

    Public Sub New(ByVal standIn As StandIn)
        _standIn = standIn
        ' xUnit builds a new class instance for each test, so each test gets a fresh proxy pointed
        ' at the shared service, and no routing header carries over from an earlier test.
        _proxy = New EltelixSecurePaymentTemplates With {.Url = standIn.Prefix & "TemplateServices.asmx"}
    End Sub

    ''' <summary>
    ''' Leaves Id and Version unset, so the service chooses them. Test below shows the version then
    ''' starts at 1, and RenameTemplate and UpdateTemplate build on that.
    ''' </summary>
    Private Function Create(ByVal name As String) As TemplateInformation
        Dim request As New CreateTemplateRequest With {.Name = name, .Html = "<form></form>", .CaptchaPolicy = CaptchaPolicy.Require}
        Return _proxy.CreateTemplate(request).Information
    End Function

    ''' <summary>
    ''' Asks with UseCaptcha set, which is the case where the stored CaptchaPolicy.Require shows up
    ''' as PreviewCaptchaPolicy.
    ''' </summary>
    Private Function Information(ByVal id As Guid) As TemplateInformation
        Return _proxy.GetTemplateInformation(New GetTemplateInformationRequest With {.Id = id, .UseCaptcha = True}).Information
    End Function

    <Fact>
    Public Sub CreateTemplateStoresATemplate()
        Dim image As New TemplateImage With {.Url = "logo.png", .Data = {1, 2, 3}}
        Dim request As New CreateTemplateRequest With {.Id = Guid.NewGuid(), .Name = "Gala", .Html = "<form></form>", .Css = "form {}", .Images = {image}, .Version = 3}
        Dim created As TemplateInformation = _proxy.CreateTemplate(request).Information
        Assert.Equal(request.Id, created.Id)
        Assert.Equal(CByte(3), created.Version)
        ' The preview URL is built from the same Prefix the fixture chose, so it changes with the
        ' free port picked for each run.
        Assert.Equal(_standIn.Prefix & "Preview.aspx?id=" & request.Id.ToString(), created.PreviewUrl)
        ' With no Version in the request, the created template reports version 1.
        Assert.Equal(CByte(1), Create("No version").Version)
    End Sub

    <Fact>
    Public Sub GetTemplateInformationDescribesOneTemplate()
        Dim id As Guid = Create("Appeal").Id
        Assert.Equal(CaptchaPolicy.Require, Information(id).PreviewCaptchaPolicy)
        ' Without UseCaptcha, the same template reports Forbid as its preview policy, not the
        ' stored Require.
        Dim withoutCaptcha As TemplateInformation = _proxy.GetTemplateInformation(New GetTemplateInformationRequest With {.Id = id}).Information
        Assert.Equal("Appeal", withoutCaptcha.Name)
        Assert.Equal(CaptchaPolicy.Forbid, withoutCaptcha.PreviewCaptchaPolicy)
    End Sub

    <Fact>
    Public Sub GetTemplateInformationListListsEveryTemplate()
        Dim id As Guid = Create("Listed").Id
        ' Because the fixture is shared, the list also holds templates from other tests. So the
        ' test checks containment and ordinal name order, never a count.
        Dim list() As TemplateInformation = _proxy.GetTemplateInformationList(New GetTemplateInformationListRequest).InformationList
        Assert.Contains(id, list.Select(Function(t) t.Id))
        Assert.Equal(list.Select(Function(t) t.Name).OrderBy(Function(n) n, StringComparer.Ordinal), list.Select(Function(t) t.Name))
    End Sub

    <Fact>
    Public Sub UpdateTemplateReplacesTheContent()
        Dim id As Guid = Create("Renewal").Id
        ' A template made by Create starts at version 1, so one update brings it to 2.
        Dim updated As TemplateInformation = _proxy.UpdateTemplate(New UpdateTemplateRequest With {.Id = id, .Html = "<form>2</form>", .CaptchaPolicy = CaptchaPolicy.Defer}).Information
        Assert.Equal(CByte(2), updated.Version)
        Assert.Equal(CaptchaPolicy.Defer, updated.CaptchaPolicy)
    End Sub

    <Fact>
    Public Sub RenameTemplateRenames()
        Dim id As Guid = Create("Old name").Id
        _proxy.RenameTemplate(New RenameTemplateRequest With {.Id = id, .Name = "New name"})
        Assert.Equal("New name", Information(id).Name)
    End Sub

    <Fact>
    Public Sub PublishTemplateMakesItReadOnly()
        Dim id As Guid = Create("Published").Id
        _proxy.PublishTemplate(New PublishTemplateRequest With {.Id = id})
        Assert.True(Information(id).ReadOnly)
        Assert.ThrowsAny(Of SoapException)(Sub() _proxy.UpdateTemplate(New UpdateTemplateRequest With {.Id = id}))
        ' The proxy keeps the error header from the failed response, so it can be read after the
        ' exception.
        Assert.Equal(ServiceErrorCode.InvalidRequest, _proxy.ResponseErrorHeaderValue.ErrorCode)
    End Sub

    <Fact>
    Public Sub DeleteTemplateDeletesIt()
        Dim id As Guid = Create("Deleted").Id
        _proxy.DeleteTemplate(New DeleteTemplateRequest With {.Id = id})
        Assert.ThrowsAny(Of SoapException)(Sub() Information(id))
    End Sub

    <Fact>
    Public Sub UnknownIdFaultCarriesDataFormErrorInfo()
        ' Each failing call replaces ResponseErrorHeaderValue, so each assertion reads the fault
        ' of the call just before it.
        Assert.ThrowsAny(Of SoapException)(Sub() _proxy.DeleteTemplate(New DeleteTemplateRequest With {.Id = Guid.NewGuid()}))
        Assert.Equal(ServiceErrorCode.DataFormError, _proxy.ResponseErrorHeaderValue.ErrorCode)
        Assert.Equal(DataFormErrorCode.RecordNotFound, _proxy.ResponseErrorHeaderValue.DataFormErrorInfo.ErrorCode)
        ' An empty name is rejected as a missing required field. The header then names the field.
        Assert.ThrowsAny(Of SoapException)(Sub() Create(""))
        Assert.Equal("Name", _proxy.ResponseErrorHeaderValue.DataFormErrorInfo.InvalidFieldID)
        Assert.Equal(DataFormInvalidFieldReason.RequiredFldMissing, _proxy.ResponseErrorHeaderValue.DataFormErrorInfo.InvalidFieldReason)
    End Sub

    <Fact>
    Public Sub RoutingHeaderIsTakenFromEachResponseAndSentBack()
        ' The first call goes through Begin/End on a fresh proxy, so no site is known yet. The
        ' logged line ends with an empty GSLBSiteInfo value.
        _proxy.EndGetTemplateInformationList(_proxy.BeginGetTemplateInformationList(New GetTemplateInformationListRequest, Nothing, Nothing))
        Assert.EndsWith(StandIn.Headers(""), _standIn.LastRequest)
        Assert.Equal(StandIn.Site, _proxy.GslbHeader)
        ' The site taken from the previous response must now go out with this request.
        _proxy.GetTemplateInformationList(New GetTemplateInformationListRequest)
        Assert.EndsWith(StandIn.Headers(StandIn.Site), _standIn.LastRequest)
    End Sub
End Class
