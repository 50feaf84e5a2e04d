/*
 * Registers this assembly's types with COM on install and unregisters them on uninstall, each
 * after the base installer step.
 */
using System.Collections;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Reflection;
using System.Configuration.Install;

namespace InstallProject
{
	/// <summary>
	/// ComInstaller 的摘要说明。
	/// </summary>
	[RunInstaller(true)]
	public class ComInstaller : System.Configuration.Install.Installer
	{
		private RegistrationServices regsrv;

		public override void Install(IDictionary stateSaver)
		{
			base.Install(stateSaver);
			regsrv = new RegistrationServices();
			// SetCodeBase also writes the assembly's file path, so COM can load it outside the
			// global assembly cache; a false result aborts the install.
			if(!regsrv.RegisterAssembly(this.GetType().Assembly, AssemblyRegistrationFlags.SetCodeBase))
				throw new InstallException("Register Failed");
		}

		public override void Uninstall(IDictionary savedState)
		{
			base.Uninstall(savedState);
			if(!new RegistrationServices().UnregisterAssembly(this.GetType().Assembly))
				throw new InstallException("Unregister Failed");
		}
	}
}
