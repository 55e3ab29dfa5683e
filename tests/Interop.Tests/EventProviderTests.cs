using System;
using System.Collections.Generic;
using Xunit;

namespace Interop.Tests
{
    public class EventProviderTests
    {
        [Fact]
        public void NorvoRaProviderAdvisesEachHandlerAndUnadvisesTheRest()
        {
            var point = new ConnectionPoint();
            var provider = new NorvoRa.__xnErrors_EventProvider(point);
            NorvoRa.__xnErrors_Event events = provider;
            var calls = new List<string>();
            NorvoRa.__xnErrors_OnErrorEventHandler first = (n, d, s, f, c, l) => calls.Add($"first {n} {d} {s} {f} {c} {l}");
            NorvoRa.__xnErrors_OnErrorEventHandler second = (n, d, s, f, c, l) => calls.Add($"second {n}");

            events.OnError += first;
            events.OnError += second;
            Assert.Equal(new Guid("B0315877-A3E1-4349-9E74-0283376B3C5A"), point.Found);
            Assert.Equal(new[] { 100, 101 }, point.Sinks.Keys);

            point.Raise<NorvoRa.__xnErrors>(sink => sink.OnError(5, "Bad", "Mod", "h.chm", 7, 2));
            Assert.Equal(new[] { "first 5 Bad Mod h.chm 7 2", "second 5" }, calls);

            events.OnError -= first;
            Assert.Equal(new[] { 101 }, point.Sinks.Keys);
            calls.Clear();
            point.Raise<NorvoRa.__xnErrors>(sink => sink.OnError(6, "", "", "", 0, 0));
            Assert.Equal(new[] { "second 6" }, calls);

            provider.Dispose();
            Assert.Empty(point.Sinks);
        }

        [Fact]
        public void ConceptProviderAdvisesEachHandlerAndUnadvisesTheRest()
        {
            var point = new ConnectionPoint();
            var provider = new ConceptComTimeSurvey.__cptTimeSurveyQty_EventProvider(point);
            ConceptComTimeSurvey.__cptTimeSurveyQty_Event events = provider;
            var calls = new List<string>();
            ConceptComTimeSurvey.__cptTimeSurveyQty_ChangeRilRightEventHandler first = () => calls.Add("first");
            ConceptComTimeSurvey.__cptTimeSurveyQty_ChangeRilRightEventHandler second = () => calls.Add("second");

            events.ChangeRilRight += first;
            events.ChangeRilRight += second;
            Assert.Equal(new Guid("3000118A-BC05-4CFB-9385-E7DA1B5C5ED2"), point.Found);
            point.Raise<ConceptComTimeSurvey.__cptTimeSurveyQty>(sink => sink.ChangeRilRight());
            Assert.Equal(new[] { "first", "second" }, calls);

            events.ChangeRilRight -= second;
            Assert.Equal(new[] { 100 }, point.Sinks.Keys);

            provider.Dispose();
            Assert.Empty(point.Sinks);
        }

        [Fact]
        public void WelraVanProviderPassesArgumentsBothWaysAndUnadvisesTheRest()
        {
            var point = new ConnectionPoint();
            var provider = new WelraVan.__xnDialogs_EventProvider(point);
            WelraVan.__xnDialogs_Event events = provider;
            var closed = 0;
            WelraVan.__xnDialogs_WMCommandEventHandler command = (int hDlg, ref int wParam, ref int lParam) => { wParam = hDlg + 1; lParam = wParam * 2; };
            WelraVan.__xnDialogs_DialogCloseEventHandler close = () => closed++;

            events.__xnDialogs_Event_WMCommand += command;
            events.__xnDialogs_Event_DialogClose += close;
            Assert.Equal(new Guid("91367BE2-EA49-43FD-BC7C-C19084D7C761"), point.Found);

            int w = 0, l = 0;
            point.Raise<WelraVan.__xnDialogs>(sink => sink.WMCommand(41, ref w, ref l));
            point.Raise<WelraVan.__xnDialogs>(sink => sink.DialogClose());
            Assert.Equal((42, 84, 1), (w, l, closed));

            events.__xnDialogs_Event_WMCommand -= command;
            Assert.Single(point.Sinks);

            provider.Dispose();
            Assert.Empty(point.Sinks);
        }
    }
}
