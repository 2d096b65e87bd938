namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public partial class ContactService5Client : System.ServiceModel.ClientBase<PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5>, PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5 {
        
        public ContactService5Client() {
        }
        
        public ContactService5Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public ContactService5Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ContactService5Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ContactService5Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.CreateContactResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.CreateContact(PrireRel.ObdeRa.Acadre.PWS.V4.CreateContactRequest1 request) {
            return base.Channel.CreateContact(request);
        }
        
        public string CreateContact(PrireRel.ObdeRa.Acadre.PWS.V4.ContactType ContactObject) {
            PrireRel.ObdeRa.Acadre.PWS.V4.CreateContactRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.CreateContactRequest1();
            inValue.ContactObject = ContactObject;
            PrireRel.ObdeRa.Acadre.PWS.V4.CreateContactResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).CreateContact(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.UpdateContact(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactRequest1 request) {
            return base.Channel.UpdateContact(request);
        }
        
        public string UpdateContact(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactRequestType2 UpdateContactRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactRequest1();
            inValue.UpdateContactRequest = UpdateContactRequest;
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).UpdateContact(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.GetContactResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.GetContact(PrireRel.ObdeRa.Acadre.PWS.V4.GetContactRequest1 request) {
            return base.Channel.GetContact(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.ContactType GetContact(string GUID) {
            PrireRel.ObdeRa.Acadre.PWS.V4.GetContactRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.GetContactRequest1();
            inValue.GUID = GUID;
            PrireRel.ObdeRa.Acadre.PWS.V4.GetContactResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).GetContact(inValue);
            return retVal.ContactObject;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactsResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.SearchContacts(PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactsRequest1 request) {
            return base.Channel.SearchContacts(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.ContactSearchResponseType[] SearchContacts(PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactCriterionType SearchContactCriterion) {
            PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactsRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactsRequest1();
            inValue.SearchContactCriterion = SearchContactCriterion;
            PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactsResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).SearchContacts(inValue);
            return retVal.ArrayOfContacts;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.CreatePersonResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.CreatePerson(PrireRel.ObdeRa.Acadre.PWS.V4.CreatePersonRequest1 request) {
            return base.Channel.CreatePerson(request);
        }
        
        public string CreatePerson(PrireRel.ObdeRa.Acadre.PWS.V4.PersonType2 Person) {
            PrireRel.ObdeRa.Acadre.PWS.V4.CreatePersonRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.CreatePersonRequest1();
            inValue.Person = Person;
            PrireRel.ObdeRa.Acadre.PWS.V4.CreatePersonResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).CreatePerson(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.CreateOrganizationResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.CreateOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.CreateOrganizationRequest1 request) {
            return base.Channel.CreateOrganization(request);
        }
        
        public string CreateOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.OrganizationType2 Organization) {
            PrireRel.ObdeRa.Acadre.PWS.V4.CreateOrganizationRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.CreateOrganizationRequest1();
            inValue.Organization = Organization;
            PrireRel.ObdeRa.Acadre.PWS.V4.CreateOrganizationResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).CreateOrganization(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.CreatePropertyResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.CreateProperty(PrireRel.ObdeRa.Acadre.PWS.V4.CreatePropertyRequest1 request) {
            return base.Channel.CreateProperty(request);
        }
        
        public string CreateProperty(PrireRel.ObdeRa.Acadre.PWS.V4.PropertyType2 Property) {
            PrireRel.ObdeRa.Acadre.PWS.V4.CreatePropertyRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.CreatePropertyRequest1();
            inValue.Property = Property;
            PrireRel.ObdeRa.Acadre.PWS.V4.CreatePropertyResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).CreateProperty(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.CreateGroupResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.CreateGroup(PrireRel.ObdeRa.Acadre.PWS.V4.CreateGroupRequest1 request) {
            return base.Channel.CreateGroup(request);
        }
        
        public string CreateGroup(PrireRel.ObdeRa.Acadre.PWS.V4.GroupType2 Group) {
            PrireRel.ObdeRa.Acadre.PWS.V4.CreateGroupRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.CreateGroupRequest1();
            inValue.Group = Group;
            PrireRel.ObdeRa.Acadre.PWS.V4.CreateGroupResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).CreateGroup(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.UpdatePerson(PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonRequest1 request) {
            return base.Channel.UpdatePerson(request);
        }
        
        public string UpdatePerson(PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonRequestType2 UpdatePersonRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonRequest1();
            inValue.UpdatePersonRequest = UpdatePersonRequest;
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).UpdatePerson(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.UpdateOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationRequest1 request) {
            return base.Channel.UpdateOrganization(request);
        }
        
        public string UpdateOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationRequestType2 UpdateOrganizationRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationRequest1();
            inValue.UpdateOrganizationRequest = UpdateOrganizationRequest;
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).UpdateOrganization(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.UpdateProperty(PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyRequest1 request) {
            return base.Channel.UpdateProperty(request);
        }
        
        public string UpdateProperty(PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyRequestType2 UpdatePropertyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyRequest1();
            inValue.UpdatePropertyRequest = UpdatePropertyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).UpdateProperty(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.UpdateGroup(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupRequest1 request) {
            return base.Channel.UpdateGroup(request);
        }
        
        public string UpdateGroup(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupRequestType2 UpdateGroupRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupRequest1();
            inValue.UpdateGroupRequest = UpdateGroupRequest;
            PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).UpdateGroup(inValue);
            return retVal.GUID;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.GetPersonResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.GetPerson(PrireRel.ObdeRa.Acadre.PWS.V4.GetPersonRequest1 request) {
            return base.Channel.GetPerson(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.PersonType2 GetPerson(string PersonId) {
            PrireRel.ObdeRa.Acadre.PWS.V4.GetPersonRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.GetPersonRequest1();
            inValue.PersonId = PersonId;
            PrireRel.ObdeRa.Acadre.PWS.V4.GetPersonResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).GetPerson(inValue);
            return retVal.Person;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.GetOrganizationResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.GetOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.GetOrganizationRequest1 request) {
            return base.Channel.GetOrganization(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.OrganizationType2 GetOrganization(string OrganizationId) {
            PrireRel.ObdeRa.Acadre.PWS.V4.GetOrganizationRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.GetOrganizationRequest1();
            inValue.OrganizationId = OrganizationId;
            PrireRel.ObdeRa.Acadre.PWS.V4.GetOrganizationResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).GetOrganization(inValue);
            return retVal.Organization;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.GetPropertyResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.GetProperty(PrireRel.ObdeRa.Acadre.PWS.V4.GetPropertyRequest1 request) {
            return base.Channel.GetProperty(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.PropertyType2 GetProperty(string PropertyId) {
            PrireRel.ObdeRa.Acadre.PWS.V4.GetPropertyRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.GetPropertyRequest1();
            inValue.PropertyId = PropertyId;
            PrireRel.ObdeRa.Acadre.PWS.V4.GetPropertyResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).GetProperty(inValue);
            return retVal.Property;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.GetGroupResponse1 PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.GetGroup(PrireRel.ObdeRa.Acadre.PWS.V4.GetGroupRequest1 request) {
            return base.Channel.GetGroup(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.GroupType2 GetGroup(string GroupId) {
            PrireRel.ObdeRa.Acadre.PWS.V4.GetGroupRequest1 inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.GetGroupRequest1();
            inValue.GroupId = GroupId;
            PrireRel.ObdeRa.Acadre.PWS.V4.GetGroupResponse1 retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).GetGroup(inValue);
            return retVal.Group;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V4.GetContactByPublicIdResponse PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5.GetContactByPublicId(PrireRel.ObdeRa.Acadre.PWS.V4.GetContactByPublicIdRequest request) {
            return base.Channel.GetContactByPublicId(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.ContactType GetContactByPublicId(PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactByPublicIdRequestType SearchContactByPublicIdRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V4.GetContactByPublicIdRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V4.GetContactByPublicIdRequest();
            inValue.SearchContactByPublicIdRequest = SearchContactByPublicIdRequest;
            PrireRel.ObdeRa.Acadre.PWS.V4.GetContactByPublicIdResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V4.ContactService5)(this)).GetContactByPublicId(inValue);
            return retVal.ContactObject;
        }
    }
}
