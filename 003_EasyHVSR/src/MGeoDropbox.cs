/*
 * Adds a button to a C1 ribbon's configuration toolbar that shows the current user's name and
 * picture, optionally followed by a blank label. The button subscribes to the manager's
 * user-changed event to refresh its text and images. On click it opens either the logged-in panel,
 * positioned next to the ribbon, or the login form, depending on cMng.Logged.
 */
using C1.Win.C1Ribbon;
using GeoDropBoxLogin;
using GeoDropBoxLogin.classes;
using GeoDropboxSDK;
using GeoDropboxSDK.Model;
using System;
using System.Windows.Forms;

internal static class MGeoDropbox
{
    /// <summary>
    /// Eight spaces used as label text so that later toolbar items sit further from the button.
    /// </summary>
    private static readonly string _fakePadding = "        ";
    public static RibbonButton AttachToC1Ribbon(ControlsManager cMng, C1Ribbon ribbon, bool addPadding = true)
    {
        var b = GetC1RibbonButton(cMng);
        ribbon.ConfigToolBar.Items.Add(b);
        if (addPadding) ribbon.ConfigToolBar.Items.Add(new RibbonLabel(_fakePadding));
        return b;
    }

    public static RibbonButton GetC1RibbonButton(ControlsManager cMng) => new CustomC1Button(cMng);

    public class CustomC1Button : RibbonButton
    {
        private readonly ControlsManager cMng;

        public CustomC1Button(ControlsManager cMng)
        {
            this.cMng = cMng;
            LargeImage = cMng.Manager.GetImage();
            SmallImage = LargeImage;
            Text = Languages.GetNoUserString();
            cMng.Manager.CurrentUserChangedEvent += Manager_CurrentUserChangedEvent;
        }

        private void Manager_CurrentUserChangedEvent(object sender, Utente e)
        {
            // The sender is cast to SDKManager, so the event must be raised by an object of that
            // type.
            Text = ((SDKManager)sender).GetNameSurname().Trim();
            LargeImage = ((SDKManager)sender).GetImage();
            SmallImage = LargeImage;
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            if (cMng.Logged)
            {
                var xx = Ribbon.PointToScreen(Ribbon.Location).X + Ribbon.Width;
                // The panel goes 25 pixels below the ribbon's top, or 50 when the quick access
                // toolbar is visible, and right of the ribbon's width.
                var yyOffs = 25;
                if (Ribbon.Qat.Visible) yyOffs += 25;
                var yy = Ribbon.PointToScreen(Ribbon.Location).Y + yyOffs;
                cMng.ShowLoggedPanel(xx, yy);
            }
            else
            {
                cMng.ShowLoginForm();
            }
        }
    }
}
