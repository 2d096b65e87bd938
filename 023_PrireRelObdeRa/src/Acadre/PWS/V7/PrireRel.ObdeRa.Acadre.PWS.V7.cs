using System;
using System.Web.Services;
using System.Xml.Serialization;
using System.ServiceModel;
using System.CodeDom.Compiler;

namespace PrireRel.ObdeRa.Acadre.PWS.V7
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public enum SystemMulticaseSettingsType {
        
        SimpleMultiCase,
        
        AdvancedMultiCase,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/10/26/")]
    public enum CoordinateSystemCodeType {
        
        system34,
        
        system45,
        
        KP2000,
        
        utmED50,
        
        utmEuref89,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/ebxml/xml/schemas/dkcc/2003/02/13/")]
    public enum PersonGenderCodeType {
        
        male,
        
        female,
        
        unknown,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/10/26/")]
    public enum UnitTypeCodeType {
        
        legalUnit,
        
        productionUnit,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/ebxml/xml/schemas/dkcc/2003/02/13/")]
    public enum _CountryIdentificationSchemeType {
        
        [System.Xml.Serialization.XmlEnumAttribute("iso3166-alpha2")]
        iso3166alpha2,
        
        [System.Xml.Serialization.XmlEnumAttribute("iso3166-alpha3")]
        iso3166alpha3,
        
        [System.Xml.Serialization.XmlEnumAttribute("un-numeric3")]
        unnumeric3,
        
        imk,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01")]
    public enum Genders {
        
        Unknown,
        
        Male,
        
        Female,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2007/04/01")]
    public enum ErrorListEnum {
        
        System_ApplicationException,
        
        System_ArgumentException,
        
        System_ArgumentNullException,
        
        System_ArgumentOutOfRangeException,
        
        System_ArithmeticException,
        
        System_Collections_Generic_KeyNotFoundException,
        
        System_Data_ConstraintException,
        
        System_Data_DataException,
        
        System_Data_DuplicateNameException,
        
        System_Data_EvaluateException,
        
        System_DivideByZeroException,
        
        System_FormatException,
        
        System_IndexOutOfRangeException,
        
        System_InvalidCastException,
        
        System_InvalidProgramException,
        
        System_MemberAccessException,
        
        System_MethodAccessException,
        
        System_MissingFieldException,
        
        System_MissingMemberException,
        
        System_MissingMethodException,
        
        System_MulticastNotSupportedException,
        
        System_NotFiniteNumberException,
        
        System_NotImplementedException,
        
        System_NotSupportedException,
        
        System_NullReferenceException,
        
        System_OperationCanceledException,
        
        System_OutOfMemoryException,
        
        System_OverflowException,
        
        System_Runtime_Serialization_SerializationException,
        
        System_Security_Policy_PolicyException,
        
        System_Security_SecurityException,
        
        System_StackOverflowException,
        
        System_TimeoutException,
        
        System_UnauthorizedAccessException,
        
        System_Xml_XmlException,
        
        System_Xml_XPath_XPathException,
        
        System_Xml_Xsl_XsltException,
        
        System_Xml_Schema_XmlSchemaException,
        
        System_Xml_Schema_XmlSchemaValidationException,
        
        Acadre_CM_Framework_Security_AcadreSecurityException,
        
        Acadre_CM_Framework_Security_Authentication_AuthenticationException,
        
        Acadre_CM_Framework_Security_InvalidRolePermissionValueException,
        
        Acadre_CM_Framework_Security_NoCreatePermissionException,
        
        Acadre_CM_Framework_Security_NoGeneralPermissionException,
        
        Acadre_CM_Framework_Security_NoPublishingPermissionException,
        
        Acadre_CM_Framework_Security_NoReadPermissionException,
        
        Acadre_CM_Framework_Security_NotAuthorizedToAccessCodeException,
        
        Acadre_CM_Framework_Security_NotAuthorizedToSaveException,
        
        Acadre_CM_Framework_Security_SecurityInfoNotFoundException,
        
        Acadre_CM_Framework_Utility_IntegrationException,
        
        Acadre_CM_Model_CaseNotFoundException,
        
        Acadre_CM_Model_CasePolicyException,
        
        Acadre_CM_Model_Classification_ClassificationException,
        
        Acadre_CM_Model_Contacts_InvalidIdentityTypeException,
        
        Acadre_CM_Model_Contacts_InvalidAddressCollectionException,
        
        Acadre_CM_Model_Contacts_InvalidPhoneCollectionException,
        
        Acadre_CM_Model_Contacts_InvalidEmailCollectionException,
        
        Acadre_CM_Model_Contacts_InvalidRelationCollectionException,
        
        Acadre_CM_Model_Documents_DocumentException,
        
        Acadre_CM_Model_Documents_DocumentIsCheckedOutException,
        
        Acadre_CM_Model_Documents_DocumentIsLockedException,
        
        Acadre_CM_Model_Documents_DocumentIsNotCheckedOutException,
        
        Acadre_CM_Model_Documents_DocumentIsNotLockedException,
        
        Acadre_CM_Model_Documents_MissingMainDocumentStatusException,
        
        Acadre_CM_Model_Documents_MissingMainDocumentTypeException,
        
        Acadre_CM_Model_Documents_NoActiveDocumentVersionException,
        
        Acadre_CM_Model_Documents_NoDocumentVersionFoundException,
        
        Acadre_CM_Model_Memos_MemoException,
        
        Acadre_CM_Model_Memos_MemoFileIsCheckedOutException,
        
        Acadre_CM_Model_Memos_MemoFileIsLockedException,
        
        Acadre_CM_Model_Memos_MemoFileIsNotCheckedOutException,
        
        Acadre_CM_Model_Memos_MemoFileIsNotLockedException,
        
        Acadre_CM_Model_MultiCases_MultiCaseNotFoundException,
        
        Acadre_CM_Model_MultiCases_SomeMultiCasesFoundException,
        
        Acadre_CM_Framework_Security_CaseClosedException,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public enum CreateCaseAndAMCResultType {
        
        CaseCreated,
        
        CaseCrearedAndAttachedToAMC,
        
        CaseNotCreatedAndListAMCReceived,
        
        CaseCreatedAndAMCCreated,
        
        CaseCreatedAndAMCNotCreated,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case", IncludeInSchema=false)]
    public enum ItemsChoiceType {
        
        CaseFileReference,
        
        DocumentReference,
        
        DocumentVersionReference,
        
        RecordReference,
        
        VariantTypeCode,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case", IncludeInSchema=false)]
    public enum ItemChoiceType {
        
        AuthorizingPrecedentReference,
        
        AuthorizingPrecedentText,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case", IncludeInSchema=false)]
    public enum ItemChoiceType1 {
        
        CommentDocumentReference,
        
        CommentText,
    }


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2010/06/01", ConfigurationName="Acadre.PWS.V7.ContactService7")]
    public interface ContactService7 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CreateContact", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CreateContactResponse CreateContact(CreateContactRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/UpdateContact", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        UpdateContactResponse UpdateContact(UpdateContactRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetContact", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetContactResponse GetContact(GetContactRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/SearchContacts", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        SearchContactsResponse SearchContacts(SearchContactsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetContactSubTypes", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetContactSubTypesResponse GetContactSubTypes(GetContactSubTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CreatePerson", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CreatePersonResponse CreatePerson(CreatePersonRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CreateOrganization", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CreateOrganizationResponse CreateOrganization(CreateOrganizationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CreateProperty", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CreatePropertyResponse CreateProperty(CreatePropertyRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CreateGroup", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CreateGroupResponse CreateGroup(CreateGroupRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/UpdatePerson", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        UpdatePersonResponse UpdatePerson(UpdatePersonRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/UpdateOrganization", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        UpdateOrganizationResponse UpdateOrganization(UpdateOrganizationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/UpdateProperty", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        UpdatePropertyResponse UpdateProperty(UpdatePropertyRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/UpdateGroup", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        UpdateGroupResponse UpdateGroup(UpdateGroupRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetPerson", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetPersonResponse GetPerson(GetPersonRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetOrganization", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetOrganizationResponse GetOrganization(GetOrganizationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetProperty", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetPropertyResponse GetProperty(GetPropertyRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetGroup", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetGroupResponse GetGroup(GetGroupRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetContactByPublicId", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetContactByPublicIdResponse GetContactByPublicId(GetContactByPublicIdRequest request);
    }



    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2010/06/01", ConfigurationName="Acadre.PWS.V7.MemoService7")]
    public interface MemoService7 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CreateMemo", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CreateMemoResponse CreateMemo(CreateMemoRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/GetMemo", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        GetMemoResponse GetMemo(GetMemoRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/UpdateMemo", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        UpdateMemoResponse UpdateMemo(UpdateMemoRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/CloseMemo", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        CloseMemoResponse CloseMemo(CloseMemoRequest request);
    }
}
