// Reads the logging setup from log4net.config beside the executable.
[assembly: log4net.Config.XmlConfigurator(ConfigFile = "log4net.config", Watch = false)]
