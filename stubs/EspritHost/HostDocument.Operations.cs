// Stand-in for the CAM host program (part of stubs/EspritHost): the document's operations, its
// technology utility (whose events the add-in handles), tools, machine setups, simulation and unit.
namespace EspritHost
{
    using EspritConstants;

    partial class HostDocument
    {
        HostOperations operations;
        HostTechnologyUtility technologyUtility;
        HostTools tools;
        HostSimulation simulation;
        readonly HostMillMachineSetup millMachineSetup = new HostMillMachineSetup();
        readonly HostLatheMachineSetup latheMachineSetup = new HostLatheMachineSetup();

        internal HostOperations HostOperations => operations ?? (operations = new HostOperations(this));
        internal HostTechnologyUtility HostTechnologyUtility => technologyUtility ?? (technologyUtility = new HostTechnologyUtility());
        internal HostTools HostTools => tools ?? (tools = new HostTools());

        public override Esprit.Operations Operations => HostOperations;
        public override object TechnologyUtility => HostTechnologyUtility;
        public override object Tools => HostTools;
        public override Esprit.Simulation Simulation => simulation ?? (simulation = new HostSimulation());
        public override Esprit.MillMachineSetup MillMachineSetup => millMachineSetup;
        public override Esprit.LatheMachineSetup LatheMachineSetup => latheMachineSetup;

        /// <summary>
        /// The unit of the document's lengths (millimetres, as the example part is drawn).
        /// </summary>
        public override espUnitType SystemUnit => espUnitType.espMetric;
    }
}
