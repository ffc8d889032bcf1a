/*
 * Provides fixed client connection settings through IServiceValues: port "8750" serves as both the
 * default and service port, and the address is the machine's IPv4 address. The explicit interface
 * setters discard assignments, so values read through the interface never change.
 */
using System;

using Utilities.Networking;
using Utilities.Contracts;

namespace BrateNo {
    internal class ClientServiceValues : IServiceValues {
        public string DefaultPort {
            get { return "8750"; }
        }

        string IServiceValues.DefaultPort {
            get { return DefaultPort; }
            set { }
        }

        public string ServiceAddressValue {
            // Looked up from the machine name on every read; nothing is cached.
            get { return IPNetworking.GetIPV4Address(Environment.MachineName); }
        }

        string IServiceValues.ServiceAddressValue {
            get { return ServiceAddressValue; }
            set { }
        }

        public string ServicePortValue {
            get { return "8750"; }
        }

        string IServiceValues.ServicePortValue {
            get { return ServicePortValue; }
            set { }
        }
    }
}
