/*
 * Design-time designer that adds an about-box command to the control's designer verbs during
 * initialization. Choosing the verb builds a LicenseProvider for the designed control and shows
 * its about box.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

using C1.Win.C1FlexGrid;

namespace C1.Win.C1FlexGrid.Design
{
    /// <summary>
    /// Designer for <see cref="C1.Win.C1FlexGrid.C1FlexGrid"/> class.
    /// </summary>
    public class Designer : ControlDesigner
	{
		#region Initialize

		/// <summary>
		/// Adds Licence information designer verb to component.
		/// </summary>
		/// <param name="component">Component</param>
		public override void Initialize(IComponent component)
		{
			// Base initialization runs first so that Component and Verbs are set up before the
			// verb is added.
			base.Initialize(component);

			Verbs.Add(new DesignerVerb("About C1FlexGrid...", new EventHandler(DoAbout)));
		}

		#endregion

		#region DIsplay About box dialog

        private void DoAbout(object sender, EventArgs e)
		{
            LicenseProvider lprov = new LicenseProvider(this.Component as Control, "C1FlexGrid", 
                "VelteNor C1FlexGrid for the .NET Compact Framework", "130EDADF-27FF-432E-A8BA-C467CDC2DAB0");
            lprov.ShowAboutBox("FlexGrid.Mobile");
		}

		#endregion
	}
}
