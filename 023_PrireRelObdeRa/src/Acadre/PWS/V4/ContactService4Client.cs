namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Diagnostics.CodeAnalysis;
    
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [SuppressMessage("Microsoft.Maintainability", "CA1506:AvoidExcessiveClassCoupling")]
    [SuppressMessage("Microsoft.Design", "CA1062:Validate arguments of public methods", 
        MessageId="0")]
    public class ContactService4Client : System.ServiceModel.ClientBase<ContactService4>, ContactService4 {
        public ContactService4Client() {
        }
        
        public ContactService4Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public ContactService4Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ContactService4Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ContactService4Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateContactResponse ContactService4.CreateContact(CreateContactRequest request) {
            return this.Channel.CreateContact(request);
        }
        
        public string CreateContact(PrireRel.ObdeRa.Acadre.PWS.V4.ContactType Contact) {
            CreateContactRequest inValue = new CreateContactRequest();
            inValue.Contact = Contact;
            CreateContactResponse retVal = ((ContactService4)(this)).CreateContact(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateContactResponse ContactService4.UpdateContact(UpdateContactRequest request) {
            return this.Channel.UpdateContact(request);
        }
        
        public string UpdateContact(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateContactRequestType UpdateContactRequest1) {
            UpdateContactRequest inValue = new UpdateContactRequest();
            inValue.UpdateContactRequest1 = UpdateContactRequest1;
            UpdateContactResponse retVal = ((ContactService4)(this)).UpdateContact(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetContactResponse ContactService4.GetContact(GetContactRequest request) {
            return this.Channel.GetContact(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.ContactType GetContact(string ContactId) {
            GetContactRequest inValue = new GetContactRequest();
            inValue.ContactId = ContactId;
            GetContactResponse retVal = ((ContactService4)(this)).GetContact(inValue);
            return retVal.Contact;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SearchContactsResponse ContactService4.SearchContacts(SearchContactsRequest request) {
            return this.Channel.SearchContacts(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.ContactSearchResponseType[] SearchContacts(PrireRel.ObdeRa.Acadre.PWS.V4.SearchContactCriterionType SearchContactCriterion) {
            SearchContactsRequest inValue = new SearchContactsRequest();
            inValue.SearchContactCriterion = SearchContactCriterion;
            SearchContactsResponse retVal = ((ContactService4)(this)).SearchContacts(inValue);
            return retVal.ArrayOfContacts;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreatePersonResponse ContactService4.CreatePerson(CreatePersonRequest request) {
            return this.Channel.CreatePerson(request);
        }
        
        public string CreatePerson(PrireRel.ObdeRa.Acadre.PWS.V4.PersonType1 Person) {
            CreatePersonRequest inValue = new CreatePersonRequest();
            inValue.Person = Person;
            CreatePersonResponse retVal = ((ContactService4)(this)).CreatePerson(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateOrganizationResponse ContactService4.CreateOrganization(CreateOrganizationRequest request) {
            return this.Channel.CreateOrganization(request);
        }
        
        public string CreateOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.OrganizationType1 Organization) {
            CreateOrganizationRequest inValue = new CreateOrganizationRequest();
            inValue.Organization = Organization;
            CreateOrganizationResponse retVal = ((ContactService4)(this)).CreateOrganization(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreatePropertyResponse ContactService4.CreateProperty(CreatePropertyRequest request) {
            return this.Channel.CreateProperty(request);
        }
        
        public string CreateProperty(PrireRel.ObdeRa.Acadre.PWS.V4.PropertyType1 Property) {
            CreatePropertyRequest inValue = new CreatePropertyRequest();
            inValue.Property = Property;
            CreatePropertyResponse retVal = ((ContactService4)(this)).CreateProperty(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateGroupResponse ContactService4.CreateGroup(CreateGroupRequest request) {
            return this.Channel.CreateGroup(request);
        }
        
        public string CreateGroup(PrireRel.ObdeRa.Acadre.PWS.V4.GroupType1 Group) {
            CreateGroupRequest inValue = new CreateGroupRequest();
            inValue.Group = Group;
            CreateGroupResponse retVal = ((ContactService4)(this)).CreateGroup(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdatePersonResponse ContactService4.UpdatePerson(UpdatePersonRequest request) {
            return this.Channel.UpdatePerson(request);
        }
        
        public string UpdatePerson(PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePersonRequestType UpdatePersonRequest1) {
            UpdatePersonRequest inValue = new UpdatePersonRequest();
            inValue.UpdatePersonRequest1 = UpdatePersonRequest1;
            UpdatePersonResponse retVal = ((ContactService4)(this)).UpdatePerson(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateOrganizationResponse ContactService4.UpdateOrganization(UpdateOrganizationRequest request) {
            return this.Channel.UpdateOrganization(request);
        }
        
        public string UpdateOrganization(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateOrganizationRequestType UpdateOrganizationRequest1) {
            UpdateOrganizationRequest inValue = new UpdateOrganizationRequest();
            inValue.UpdateOrganizationRequest1 = UpdateOrganizationRequest1;
            UpdateOrganizationResponse retVal = ((ContactService4)(this)).UpdateOrganization(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdatePropertyResponse ContactService4.UpdateProperty(UpdatePropertyRequest request) {
            return this.Channel.UpdateProperty(request);
        }
        
        public string UpdateProperty(PrireRel.ObdeRa.Acadre.PWS.V4.UpdatePropertyRequestType UpdatePropertyRequest1) {
            UpdatePropertyRequest inValue = new UpdatePropertyRequest();
            inValue.UpdatePropertyRequest1 = UpdatePropertyRequest1;
            UpdatePropertyResponse retVal = ((ContactService4)(this)).UpdateProperty(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateGroupResponse ContactService4.UpdateGroup(UpdateGroupRequest request) {
            return this.Channel.UpdateGroup(request);
        }
        
        public string UpdateGroup(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateGroupRequestType UpdateGroupRequest1) {
            UpdateGroupRequest inValue = new UpdateGroupRequest();
            inValue.UpdateGroupRequest1 = UpdateGroupRequest1;
            UpdateGroupResponse retVal = ((ContactService4)(this)).UpdateGroup(inValue);
            return retVal.ContactId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetPersonResponse ContactService4.GetPerson(GetPersonRequest request) {
            return this.Channel.GetPerson(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.PersonType1 GetPerson(string PersonId) {
            GetPersonRequest inValue = new GetPersonRequest();
            inValue.PersonId = PersonId;
            GetPersonResponse retVal = ((ContactService4)(this)).GetPerson(inValue);
            return retVal.Person;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetOrganizationResponse ContactService4.GetOrganization(GetOrganizationRequest request) {
            return this.Channel.GetOrganization(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.OrganizationType1 GetOrganization(string OrganizationId) {
            GetOrganizationRequest inValue = new GetOrganizationRequest();
            inValue.OrganizationId = OrganizationId;
            GetOrganizationResponse retVal = ((ContactService4)(this)).GetOrganization(inValue);
            return retVal.Organization;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetPropertyResponse ContactService4.GetProperty(GetPropertyRequest request) {
            return this.Channel.GetProperty(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.PropertyType1 GetProperty(string PropertyId) {
            GetPropertyRequest inValue = new GetPropertyRequest();
            inValue.PropertyId = PropertyId;
            GetPropertyResponse retVal = ((ContactService4)(this)).GetProperty(inValue);
            return retVal.Property;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetGroupResponse ContactService4.GetGroup(GetGroupRequest request) {
            return this.Channel.GetGroup(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.GroupType1 GetGroup(string GroupId) {
            GetGroupRequest inValue = new GetGroupRequest();
            inValue.GroupId = GroupId;
            GetGroupResponse retVal = ((ContactService4)(this)).GetGroup(inValue);
            return retVal.Group;
        }
    }
}
