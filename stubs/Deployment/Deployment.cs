// Stand-in for System.Deployment (ClickOnce), a Windows host service that Mono lacks: clsSystem asks whether the
// program runs as a network deployment. Here it never does.
namespace System.Deployment.Application
{
    public sealed class ApplicationDeployment
    {
        public static bool IsNetworkDeployed => false;
        public static ApplicationDeployment CurrentDeployment =>
            throw new InvalidDeploymentException("Application is not network deployed.");
        public Version CurrentVersion { get; private set; }
    }

    public class InvalidDeploymentException : SystemException
    {
        public InvalidDeploymentException(string message) : base(message) { }
    }
}
