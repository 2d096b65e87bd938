using System;
using System.Xml.Serialization;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.ComponentModel;

/// <remarks/>
[GeneratedCodeAttribute("xsd", "2.0.50727.42")]
[SerializableAttribute()]
[DebuggerStepThroughAttribute()]
[DesignerCategoryAttribute("code")]
[XmlTypeAttribute(AnonymousType = true, Namespace = "http://tempuri.org/config.xsd")]
[XmlRootAttribute(Namespace = "http://tempuri.org/config.xsd", IsNullable = false)]
public class TaskConfig {
    
    private TaskConfigTask[] taskField;
    
    /// <remarks/>
    [XmlElementAttribute("Task")]
    public TaskConfigTask[] Task {
        get {
            return this.taskField;
        }
        set {
            this.taskField = value;
        }
    }
}

/// <remarks/>
[GeneratedCodeAttribute("xsd", "2.0.50727.42")]
[SerializableAttribute()]
[DebuggerStepThroughAttribute()]
[DesignerCategoryAttribute("code")]
[XmlTypeAttribute(AnonymousType = true, Namespace = "http://tempuri.org/config.xsd")]
public class TaskConfigTask {
    
    private string locationField;
    
    private bool activeField;
    
    /// <remarks/>
    public string Location {
        get {
            return this.locationField;
        }
        set {
            this.locationField = value;
        }
    }
    
    /// <remarks/>
    public bool Active {
        get {
            return this.activeField;
        }
        set {
            this.activeField = value;
        }
    }
}
