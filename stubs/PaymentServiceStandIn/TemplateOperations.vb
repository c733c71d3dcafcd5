' Part of the stand-in for the payment service (see ServiceStandIn): payment-page templates, kept in
' memory by Id.
Imports Eltelix.AppFx.TelteTix.TemplateProxy

Namespace Stubs

    ''' <summary>
    ''' The operations of TemplateServices.asmx.
    ''' </summary>
    Public Class TemplateOperations
        Inherits Operations

        Private ReadOnly _templates As New Dictionary(Of Guid, StoredTemplate)

        Private Class StoredTemplate
            Public Information As TemplateInformation
            Public Html As String
            Public Css As String
            Public Images() As TemplateImage
        End Class

        Public Sub New(ByVal prefix As String)
            MyBase.New(prefix)
        End Sub

        Friend Overrides Function Fault(ByVal code As String, ByVal text As String) As StandInFault
            Return New StandInFault(New ResponseErrorHeader With {.ErrorCode = [Enum].Parse(GetType(ServiceErrorCode), code), .ErrorText = text})
        End Function

        Public Function CreateTemplate(ByVal request As CreateTemplateRequest) As CreateTemplateReply
            RequireName(request.Name)
            Dim id As Guid = If(request.Id = Guid.Empty, Guid.NewGuid(), request.Id)
            If _templates.ContainsKey(id) Then Throw DataFormFault("A template has this Id already.", DataFormErrorCode.InvalidFieldValue, "Id", DataFormInvalidFieldReason.DataNotUnique)
            Dim template As New StoredTemplate With {.Html = request.Html, .Css = request.Css, .Images = request.Images}
            template.Information = New TemplateInformation With {.Id = id, .Name = request.Name, .CaptchaPolicy = request.CaptchaPolicy, .Version = If(request.Version, CByte(1)), .PreviewUrl = Prefix & "Preview.aspx?id=" & id.ToString()}
            _templates(id) = template
            Return New CreateTemplateReply With {.Information = Describe(template, True)}
        End Function

        Public Function GetTemplateInformation(ByVal request As GetTemplateInformationRequest) As GetTemplateInformationReply
            Return New GetTemplateInformationReply With {.Information = Describe(Find(request.Id), request.UseCaptcha)}
        End Function

        Public Function GetTemplateInformationList(ByVal request As GetTemplateInformationListRequest) As GetTemplateInformationListReply
            Dim byName As IEnumerable(Of StoredTemplate) = _templates.Values.OrderBy(Function(t) t.Information.Name, StringComparer.Ordinal)
            Return New GetTemplateInformationListReply With {.InformationList = byName.Select(Function(t) Describe(t, request.UseCaptcha)).ToArray()}
        End Function

        Public Function UpdateTemplate(ByVal request As UpdateTemplateRequest) As UpdateTemplateReply
            Dim template As StoredTemplate = Find(request.Id)
            If template.Information.ReadOnly Then Throw Fault("InvalidRequest", "A published template can't be updated.")
            template.Html = request.Html
            template.Css = request.Css
            template.Images = request.Images
            template.Information.CaptchaPolicy = request.CaptchaPolicy
            template.Information.Version = If(request.Version, CByte(template.Information.Version + 1))
            Return New UpdateTemplateReply With {.Information = Describe(template, True)}
        End Function

        Public Function RenameTemplate(ByVal request As RenameTemplateRequest) As RenameTemplateReply
            Dim template As StoredTemplate = Find(request.Id)
            RequireName(request.Name)
            template.Information.Name = request.Name
            Return New RenameTemplateReply
        End Function

        Public Function PublishTemplate(ByVal request As PublishTemplateRequest) As PublishTemplateReply
            Find(request.Id).Information.ReadOnly = True
            Return New PublishTemplateReply
        End Function

        Public Function DeleteTemplate(ByVal request As DeleteTemplateRequest) As DeleteTemplateReply
            Find(request.Id)
            _templates.Remove(request.Id)
            Return New DeleteTemplateReply
        End Function

        ''' <summary>
        ''' The template's information; its preview shows the template's captcha only when
        ''' useCaptcha.
        ''' </summary>
        Private Shared Function Describe(ByVal template As StoredTemplate, ByVal useCaptcha As Boolean) As TemplateInformation
            template.Information.PreviewCaptchaPolicy = If(useCaptcha, template.Information.CaptchaPolicy, CaptchaPolicy.Forbid)
            Return template.Information
        End Function

        Private Function Find(ByVal id As Guid) As StoredTemplate
            Dim template As StoredTemplate = Nothing
            If Not _templates.TryGetValue(id, template) Then Throw DataFormFault("No template has the Id " & id.ToString(), DataFormErrorCode.RecordNotFound)
            Return template
        End Function

        Private Sub RequireName(ByVal name As String)
            If String.IsNullOrEmpty(name) Then Throw DataFormFault("A template needs a Name.", DataFormErrorCode.InvalidFieldValue, "Name", DataFormInvalidFieldReason.RequiredFldMissing)
        End Sub

        Private Function DataFormFault(ByVal text As String, ByVal code As DataFormErrorCode, Optional ByVal field As String = Nothing, Optional ByVal reason As DataFormInvalidFieldReason = 0) As StandInFault
            Dim result As StandInFault = Fault("DataFormError", text)
            result.Header.DataFormErrorInfo = New DataFormErrorInfo With {.ErrorCode = code, .ErrorMsg = text, .InvalidFieldID = field, .InvalidFieldReason = reason}
            Return result
        End Function
    End Class

End Namespace
